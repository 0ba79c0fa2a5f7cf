' Builds the hotel-wide department summary block of a day report in ListView1, and handles two
' buttons: one that inverts a set of option check boxes and one that opens the plan settings form.
' RefreshHotelAllItemTJ works out six time windows from the report date in DateTime1 and the
' day-start clock time in DateTime2. It sends one SQL query through GetDateSet into the form-level
' data set mds, then turns the sorted result into a grand-total header row, one lettered header
' per AppID group and one indented row per item. Group and grand totals are summed while rows are
' added and written back into the header rows later, so headers are first added with blank
' placeholder cells. CheckBoxX25 chooses between a 10-column and a 14-column layout, and every row
' built here follows that same choice.
Imports System.data.sqlclient
Imports System.Math
Imports excel = Microsoft.Office.Interop.Excel
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports System.Data.SqlServer
Imports System.Security.Cryptography
Imports HotelRoomT6.mdlPublic

Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Appends rows to ListView1 without clearing it first, so whatever the caller left in the list
    ''' stays above this block. p_intTypeID only prefixes the caption of the top header row. The
    ''' chain number and the date parsing come from main_ParamList, and the shared mds field is
    ''' replaced by this query's result.
    ''' </summary>
    Private Sub RefreshHotelAllItemTJ(ByVal p_intTypeID As Integer)
        ' Any runtime error ends the method with its description shown. Rows already added stay in
        ' ListView1, and header rows may keep their blank placeholders.
        On Error GoTo err_Renamed
        Dim lvw As ListViewItem
        Dim i As Integer, max As Integer, tstr As String
        Dim tmpBeginTime As String, tmpEndTime As String, TmpEndTimeB As String, tmpEndTimeC As String, TmpEndTimeD As String
        Dim TmpTimeB As String, TmpTimeC As String, TmpTimeD As String, TmpTimeE As String
        Dim curIndexMainItem As Integer, MainItemSum1 As Double, MainItemSum2 As Double
        Dim MainItemSum3 As Double, MainItemSum4 As Double
        Dim MainItemSum5 As Double, MainItemSum6 As Double
        Dim tmpDoubleValA As Double, tmpDoubleValB As Double, tmpDoubleValC As Double, tmpDoubleValD As Double
        Dim tmpDoubleValE As Double, tmpDoubleValF As Double
        Dim tmpDoubleValG As Double, tmpDoubleValH As Double, tmpDoubleValI As Double, tmpDoubleValJ As Double, tmpDoubleValK As Double

        Dim tmpDoubleValConn As Double

        Dim curIndex As Integer, curMainIndex As Integer
        Dim curTypeIDA As String, curTypeIDB As String

        ' The report day starts at the DateTime2 clock time, not at midnight. For the 15th at
        ' 06:00, the day window runs from the 15th 06:00 to TmpTimeB, the 16th 06:00; the end of
        ' every "to date" window is this day-after time.
        tmpBeginTime = DateTime1.Value.ToString("yyyy-MM-dd") & " " & (DateTime2.Value).ToString("HH:mm")
        TmpTimeB = main_ParamList.StringToDate(tmpBeginTime).AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")

        ' Mid keeps the first 8 characters, "yyyy-MM-", so this is the 1st of the report month at
        ' the same clock time. The next line keeps only "yyyy-", giving 1 January of the report
        ' year.
        TmpEndTimeB = Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 8) & "01 " & (DateTime2.Value).ToString("HH:mm")
        TmpEndTimeC = Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 5) & "01-01 " & (DateTime2.Value).ToString("HH:mm")

        ' Comparison windows for the 15th at 06:00: TmpTimeC is the 1st of the previous month and
        ' TmpTimeD the 16th of the previous month, the same month-to-date span one month back.
        ' TmpTimeE and TmpEndTime are the 1st and the 16th of this month a year earlier, and
        ' TmpEndTimeD is 1 January a year earlier. Because the month shift is applied to the day
        ' after, a report on the last day of a month compares against the whole previous month.
        TmpTimeC = main_ParamList.StringToDate(TmpEndTimeB).AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")
        TmpTimeD = main_ParamList.StringToDate(TmpTimeB).AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")
        TmpTimeE = main_ParamList.StringToDate(TmpEndTimeB).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        TmpEndTime = main_ParamList.StringToDate(TmpTimeB).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        TmpEndTimeD = main_ParamList.StringToDate(tmpEndTimeC).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")

        ' The first SELECT takes ready-made rows from TR_RepHotelDayReport for this chain and
        ' hotel date, with TypeID 9 and SubID above 0. It labels them MRID 0 and AppID '客房' so
        ' they group and sort with the other departments. Single quotes in the chain number are
        ' doubled before it goes into the SQL text.
        sqlstr = "SELECT 0 AS MRID,'客房' AS AppID,ItemName,DayVal,MonthVal,MonthValB,YearVal,LMonthVal,LYearVal"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And TypeID=9 AND SubID>0"
        ' The inner query calls TR_HotelAllDepartTJ once per window and puts SumVal into just one
        ' of the six value columns, with zero in the rest. Grouping by MRID, APPID and ItemName
        ' and summing then folds the six results into one row per item. An item absent from a
        ' window contributes 0 to that column.
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,Sum(DayVal)AS DayVal,SUM(MonthVal)AS MonthVal,SUM(MonthValB)AS MonthValB,SUM(YearVal)AS YearVal,"
        sqlstr = sqlstr & " SUM(LMonthVal)AS LMonthVal,SUM(LYearVal)AS LYearVal FROM ("
        sqlstr = sqlstr & " SELECT MRID,APPID,ItemName,SumVal AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & tmpBeginTime & "','" & TmpTimeB & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,0 AS DayVal,SumVal AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & TmpEndTimeB & "','" & TmpTimeB & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,0 AS DayVal,0 AS MonthVal,SumVal AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & TmpTimeC & "','" & TmpTimeD & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,SumVal AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & TmpEndTimeC & "','" & TmpTimeB & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,SumVal AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & TmpTimeE & "','" & TmpEndTime & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        sqlstr = sqlstr & " UNION SELECT MRID,APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,SumVal AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TR_HotelAllDepartTJ('" & TmpEndTimeD & "','" & TmpEndTime & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        ' The ORDER BY sorts the whole union, so rows with the same MRID and APPID arrive next to
        ' each other. The loop below depends on this order, because it starts a new group each
        ' time AppID differs from the previous row.
        sqlstr = sqlstr & " )t GROUP BY MRID,APPID,ItemName ORDER BY MRID ASC,APPID ASC,ItemName ASC"

        ' mds is a form-level data set, so it is emptied before being replaced and emptied again
        ' once its rows are copied into the list.
        If mds Is Nothing = False Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        ' A Nothing result or a table with no rows adds nothing to ListView1, not even the top
        ' header.
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                max = mds.Tables(0).Rows.Count
                If max > 0 Then
                    ' curMainIndex stays 0 until the first group header is added. The flush inside
                    ' the loop tests for 0, so no group totals are written before a group exists.
                    curMainIndex = 0

                    curIndex = 0

                    MainItemSum1 = 0
                    MainItemSum2 = 0
                    MainItemSum3 = 0
                    MainItemSum4 = 0
                    MainItemSum5 = 0
                    MainItemSum6 = 0

                    tmpDoubleValA = 0
                    tmpDoubleValB = 0
                    tmpDoubleValC = 0
                    tmpDoubleValD = 0
                    tmpDoubleValE = 0
                    tmpDoubleValF = 0

                    ' The grand-total header is added before any detail row, with blank
                    ' placeholder cells whose values are written at the end. The placeholder count
                    ' must match the layout: 9 extra cells for 10 columns, or 13 when CheckBoxX25
                    ' is checked, because totals are later written by index up to 9 or 13.
                    lvw = New ListViewItem
                    lvw.Text = Trim(p_intTypeID.ToString) & ".酒店综合营业汇总"
                    lvw.BackColor = Color.WhiteSmoke
                    lvw.UseItemStyleForSubItems = True

                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    lvw.SubItems.Add(" ")
                    If CheckBoxX25.Checked = True Then
                        lvw.SubItems.Add(" ")
                        lvw.SubItems.Add(" ")
                        lvw.SubItems.Add(" ")
                        lvw.SubItems.Add(" ")
                    End If

                    ListView1.Items.Add(lvw)
                    ' Remembers the header's position for the final grand-total write.
                    curIndexMainItem = ListView1.Items.Count - 1

                    ' An empty start value makes the first row open a group, unless that row's
                    ' AppID is itself empty text.
                    curTypeIDB = ""

                    max = max - 1
                    ' Each row either continues the current AppID group or closes it. Closing
                    ' writes the finished group's sums into its header, adds a new header, then
                    ' moves the sums into the grand totals and resets them.
                    For i = 0 To max
                        If IsDBNull(mds.Tables(0).Rows(i)("AppID")) = False Then
                            ' curTypeIDA is a String, so a null AppID becomes the text "0", and
                            ' adjacent rows like that share one group labelled 0.
                            curTypeIDA = mds.Tables(0).Rows(i)("AppID")
                        Else
                            curTypeIDA = 0
                        End If
                        If curTypeIDA <> curTypeIDB Then
                            ' Flushes the previous group. tmpDoubleValA to F hold its day,
                            ' month-to-date, previous-month, year-to-date, last-year month and
                            ' last-year year sums. The column indexes follow the layout chosen by
                            ' CheckBoxX25 and match the detail rows.
                            If curMainIndex > 0 Then

                                ListView1.Items(curMainIndex).SubItems(1).Text = Trim(tmpDoubleValA.ToString)
                                ListView1.Items(curMainIndex).SubItems(2).Text = Trim(tmpDoubleValB.ToString)

                                If CheckBoxX25.Checked = True Then
                                    ListView1.Items(curMainIndex).SubItems(5).Text = Trim(tmpDoubleValC.ToString)

                                    ' A zero base is shown as 100% instead of dividing by zero,
                                    ' even when both values are 0. Otherwise the change is
                                    ' (current - base) * 100 / base, rounded to 2 places; for
                                    ' example, a month of 1200 against 1000 gives 20%.
                                    If tmpDoubleValC = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValC) * 100) / tmpDoubleValC, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(6).Text = Trim(tmpDoubleValConn.ToString) & "%"

                                    ListView1.Items(curMainIndex).SubItems(7).Text = Trim(tmpDoubleValD.ToString)
                                    ListView1.Items(curMainIndex).SubItems(10).Text = Trim(tmpDoubleValE.ToString)

                                    If tmpDoubleValE = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        ' Month-to-date against the same span a year earlier.
                                        tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValE) * 100) / tmpDoubleValE, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(11).Text = Trim(tmpDoubleValConn.ToString) & "%"

                                    ListView1.Items(curMainIndex).SubItems(12).Text = Trim(tmpDoubleValF.ToString)

                                    If tmpDoubleValF = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        ' Year-to-date against last year's year-to-date; the base
                                        ' here is F and the current value is D, not B.
                                        tmpDoubleValConn = Round(((tmpDoubleValD - tmpDoubleValF) * 100) / tmpDoubleValF, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(13).Text = Trim(tmpDoubleValConn.ToString) & "%"
                                Else
                                    ' Ten-column layout: the same values, without the two blank
                                    ' cells after the month column and the two before the
                                    ' last-year month.
                                    ListView1.Items(curMainIndex).SubItems(3).Text = Trim(tmpDoubleValC.ToString)

                                    If tmpDoubleValC = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValC) * 100) / tmpDoubleValC, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(4).Text = Trim(tmpDoubleValConn.ToString) & "%"

                                    ListView1.Items(curMainIndex).SubItems(5).Text = Trim(tmpDoubleValD.ToString)
                                    ListView1.Items(curMainIndex).SubItems(6).Text = Trim(tmpDoubleValE.ToString)

                                    If tmpDoubleValE = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValE) * 100) / tmpDoubleValE, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(7).Text = Trim(tmpDoubleValConn.ToString) & "%"

                                    ListView1.Items(curMainIndex).SubItems(8).Text = Trim(tmpDoubleValF.ToString)

                                    If tmpDoubleValF = 0 Then
                                        tmpDoubleValConn = 100
                                    Else
                                        tmpDoubleValConn = Round(((tmpDoubleValD - tmpDoubleValF) * 100) / tmpDoubleValF, 2)
                                    End If

                                    ListView1.Items(curMainIndex).SubItems(9).Text = Trim(tmpDoubleValConn.ToString) & "%"
                                End If

                            End If
                            ' Groups are lettered in order, with Chr(65) being A. A 27th group
                            ' would get Chr(91), the '[' character.
                            curIndex = curIndex + 1
                            lvw = New ListViewItem
                            lvw.Text = " " & UCase(Chr(64 + curIndex)) & "." & curTypeIDA

                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")

                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")

                            ' Uses the same placeholder counts as the grand header, so that later
                            ' writes by index find a cell.
                            If CheckBoxX25.Checked = True Then
                                lvw.SubItems.Add(" ")
                                lvw.SubItems.Add(" ")
                                lvw.SubItems.Add(" ")
                                lvw.SubItems.Add(" ")
                            End If

                            lvw.BackColor = Color.Beige
                            lvw.UseItemStyleForSubItems = True

                            ListView1.Items.Add(lvw)
                            ' curTypeIDB takes the new AppID, so the rows that follow with the
                            ' same AppID stay in this group.
                            curMainIndex = ListView1.Items.Count - 1
                            curTypeIDB = curTypeIDA

                            ' The previous group's sums join the grand totals here, after its
                            ' header was written. For the first group they are still 0, so nothing
                            ' is added. The last group is added after the loop.
                            MainItemSum1 = MainItemSum1 + tmpDoubleValA
                            MainItemSum2 = MainItemSum2 + tmpDoubleValB
                            MainItemSum3 = MainItemSum3 + tmpDoubleValC
                            MainItemSum4 = MainItemSum4 + tmpDoubleValD
                            MainItemSum5 = MainItemSum5 + tmpDoubleValE
                            MainItemSum6 = MainItemSum6 + tmpDoubleValF

                            tmpDoubleValA = 0
                            tmpDoubleValB = 0
                            tmpDoubleValC = 0
                            tmpDoubleValD = 0
                            tmpDoubleValE = 0
                            tmpDoubleValF = 0

                        End If

                        ' Detail row, indented by five spaces. A null value leaves its column
                        ' blank. The month, previous-month, year and last-year values are also
                        ' blank when 0, but DayVal still shows 0. Every non-null value adds to the
                        ' group's running sum.
                        lvw = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i)("ItemName")) = False Then
                            tstr = mds.Tables(0).Rows(i)("ItemName")
                        Else
                            tstr = ""
                        End If

                        lvw.Text = "     " & tstr
                        If IsDBNull(mds.Tables(0).Rows(i)("DayVal")) = False Then
                            tmpDoubleValI = mds.Tables(0).Rows(i)("DayVal")
                            lvw.SubItems.Add(Trim(tmpDoubleValI.ToString))
                            ' Only DayVal feeds tmpDoubleValA, the group's day total.
                            tmpDoubleValA = tmpDoubleValA + tmpDoubleValI
                        Else
                            lvw.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("MonthVal")) = False Then
                            tmpDoubleValJ = mds.Tables(0).Rows(i)("MonthVal")

                            If tmpDoubleValJ = 0 Then
                                lvw.SubItems.Add(" ")
                            Else

                                lvw.SubItems.Add(Trim(tmpDoubleValJ.ToString))
                            End If

                            tmpDoubleValB = tmpDoubleValB + tmpDoubleValJ
                        Else
                            ' Resetting to 0 stops the percentage columns below from using a month
                            ' value left over from an earlier row.
                            tmpDoubleValJ = 0
                            lvw.SubItems.Add(" ")
                        End If

                        ' In the 14-column layout, cells 3 and 4 after the month column stay empty
                        ' for detail rows; only the header rows fill their percentage columns
                        ' elsewhere.
                        If CheckBoxX25.Checked = True Then
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("MonthValB")) = False Then
                            tmpDoubleValK = mds.Tables(0).Rows(i)("MonthValB")

                            If tmpDoubleValK = 0 Then
                                lvw.SubItems.Add(" ")
                            Else

                                lvw.SubItems.Add(Trim(tmpDoubleValK.ToString))
                            End If

                            tmpDoubleValC = tmpDoubleValC + tmpDoubleValK
                        Else
                            tmpDoubleValK = 0
                            lvw.SubItems.Add(" ")
                        End If

                        ' This item's month-to-date against the previous month's same span; a base
                        ' of 0 gives 100%.
                        If tmpDoubleValK = 0 Then
                            tmpDoubleValConn = 100
                        Else
                            tmpDoubleValConn = Round(((tmpDoubleValJ - tmpDoubleValK) * 100) / tmpDoubleValK, 2)
                        End If

                        lvw.SubItems.Add(Trim(tmpDoubleValConn.ToString) & "%")


                        ' Year-to-date value. tmpDoubleValG is kept because the last percentage on
                        ' this row compares against it.
                        If IsDBNull(mds.Tables(0).Rows(i)("YearVal")) = False Then
                            tmpDoubleValG = mds.Tables(0).Rows(i)("YearVal")

                            If tmpDoubleValG = 0 Then
                                lvw.SubItems.Add(" ")
                            Else

                                lvw.SubItems.Add(Trim(tmpDoubleValG.ToString))
                            End If


                            tmpDoubleValD = tmpDoubleValD + tmpDoubleValG
                        Else
                            tmpDoubleValG = 0
                            lvw.SubItems.Add(" ")
                        End If

                        If CheckBoxX25.Checked = True Then
                            lvw.SubItems.Add(" ")
                            lvw.SubItems.Add(" ")
                        End If
                        ' tmpDoubleValI, used above for DayVal, is reused for last year's month.
                        ' It is always reassigned here, including 0 on null, so the day value
                        ' never reaches the percentage below.
                        If IsDBNull(mds.Tables(0).Rows(i)("LMonthVal")) = False Then
                            tmpDoubleValI = mds.Tables(0).Rows(i)("LMonthVal")

                            If tmpDoubleValI = 0 Then
                                lvw.SubItems.Add(" ")
                            Else

                                lvw.SubItems.Add(Trim(tmpDoubleValI.ToString))
                            End If

                            tmpDoubleValE = tmpDoubleValE + tmpDoubleValI
                        Else
                            tmpDoubleValI = 0
                            lvw.SubItems.Add(" ")
                        End If

                        ' Month-to-date against the same span a year earlier, for this item.
                        If tmpDoubleValI = 0 Then
                            tmpDoubleValConn = 100
                        Else
                            tmpDoubleValConn = Round(((tmpDoubleValJ - tmpDoubleValI) * 100) / tmpDoubleValI, 2)
                        End If

                        lvw.SubItems.Add(Trim(tmpDoubleValConn.ToString) & "%")

                        If IsDBNull(mds.Tables(0).Rows(i)("LYearVal")) = False Then
                            tmpDoubleValH = mds.Tables(0).Rows(i)("LYearVal")

                            If tmpDoubleValH = 0 Then
                                lvw.SubItems.Add(" ")
                            Else

                                lvw.SubItems.Add(Trim(tmpDoubleValH.ToString))
                            End If


                            tmpDoubleValF = tmpDoubleValF + tmpDoubleValH
                        Else
                            tmpDoubleValH = 0
                            lvw.SubItems.Add(" ")
                        End If

                        ' Year-to-date against last year's year-to-date, for this item.
                        If tmpDoubleValH = 0 Then
                            tmpDoubleValConn = 100
                        Else
                            tmpDoubleValConn = Round(((tmpDoubleValG - tmpDoubleValH) * 100) / tmpDoubleValH, 2)
                        End If

                        lvw.SubItems.Add(Trim(tmpDoubleValConn.ToString) & "%")

                        ' Shades the previous-month value and its percentage: cells 5 and 6 in the
                        ' 14-column layout, cells 3 and 4 in the 10-column one.
                        If CheckBoxX25.Checked = True Then
                            lvw.SubItems(5).BackColor = Color.WhiteSmoke
                            lvw.SubItems(6).BackColor = Color.WhiteSmoke
                        Else
                            lvw.SubItems(3).BackColor = Color.WhiteSmoke
                            lvw.SubItems(4).BackColor = Color.WhiteSmoke
                        End If

                        ' Must be False for the per-cell BackColor above to show; with True, the
                        ' row's own style would be applied to every subitem.
                        lvw.UseItemStyleForSubItems = False
                        ListView1.Items.Add(lvw)

                    Next

                    ' Closes the last group, which the loop never flushes because no later AppID
                    ' change follows it.
                    If curMainIndex > 0 Then

                        MainItemSum1 = MainItemSum1 + tmpDoubleValA
                        MainItemSum2 = MainItemSum2 + tmpDoubleValB
                        MainItemSum3 = MainItemSum3 + tmpDoubleValC
                        MainItemSum4 = MainItemSum4 + tmpDoubleValD
                        MainItemSum5 = MainItemSum5 + tmpDoubleValE
                        MainItemSum6 = MainItemSum6 + tmpDoubleValF

                        ListView1.Items(curMainIndex).SubItems(1).Text = Trim(tmpDoubleValA.ToString)
                        ListView1.Items(curMainIndex).SubItems(2).Text = Trim(tmpDoubleValB.ToString)

                        If CheckBoxX25.Checked = True Then
                            ListView1.Items(curMainIndex).SubItems(5).Text = Trim(tmpDoubleValC.ToString)

                            If tmpDoubleValC = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValC) * 100) / tmpDoubleValC, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(6).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curMainIndex).SubItems(7).Text = Trim(tmpDoubleValD.ToString)
                            ListView1.Items(curMainIndex).SubItems(10).Text = Trim(tmpDoubleValE.ToString)

                            If tmpDoubleValE = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValE) * 100) / tmpDoubleValE, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(11).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curMainIndex).SubItems(12).Text = Trim(tmpDoubleValF.ToString)

                            If tmpDoubleValF = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValD - tmpDoubleValF) * 100) / tmpDoubleValF, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(13).Text = Trim(tmpDoubleValConn.ToString) & "%"
                        Else
                            ListView1.Items(curMainIndex).SubItems(3).Text = Trim(tmpDoubleValC.ToString)

                            If tmpDoubleValC = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValC) * 100) / tmpDoubleValC, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(4).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curMainIndex).SubItems(5).Text = Trim(tmpDoubleValD.ToString)
                            ListView1.Items(curMainIndex).SubItems(6).Text = Trim(tmpDoubleValE.ToString)

                            If tmpDoubleValE = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValB - tmpDoubleValE) * 100) / tmpDoubleValE, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(7).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curMainIndex).SubItems(8).Text = Trim(tmpDoubleValF.ToString)

                            If tmpDoubleValF = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((tmpDoubleValD - tmpDoubleValF) * 100) / tmpDoubleValF, 2)
                            End If

                            ListView1.Items(curMainIndex).SubItems(9).Text = Trim(tmpDoubleValConn.ToString) & "%"
                        End If

                    End If

                    ' Grand totals go into the top header only when its index is above 0. When it
                    ' is the first item in ListView1, it keeps its blank cells.
                    If curIndexMainItem > 0 Then

                        ListView1.Items(curIndexMainItem).SubItems(1).Text = Trim(MainItemSum1.ToString)
                        ListView1.Items(curIndexMainItem).SubItems(2).Text = Trim(MainItemSum2.ToString)

                        If CheckBoxX25.Checked = True Then
                            ListView1.Items(curIndexMainItem).SubItems(5).Text = Trim(MainItemSum3.ToString)

                            If MainItemSum3 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                ' Grand percentages come from the summed values, not from an
                                ' average of group percentages. For example, groups with
                                ' month/base 300/200 and 100/300 give (400 - 500) * 100 / 500 =
                                ' -20%.
                                tmpDoubleValConn = Round(((MainItemSum2 - MainItemSum3) * 100) / MainItemSum3, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(6).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curIndexMainItem).SubItems(7).Text = Trim(MainItemSum4.ToString)
                            ListView1.Items(curIndexMainItem).SubItems(10).Text = Trim(MainItemSum5.ToString)

                            If MainItemSum5 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((MainItemSum2 - MainItemSum5) * 100) / MainItemSum5, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(11).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curIndexMainItem).SubItems(12).Text = Trim(MainItemSum6.ToString)

                            If MainItemSum6 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((MainItemSum4 - MainItemSum6) * 100) / MainItemSum6, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(13).Text = Trim(tmpDoubleValConn.ToString) & "%"
                        Else
                            ListView1.Items(curIndexMainItem).SubItems(3).Text = Trim(MainItemSum3.ToString)

                            If MainItemSum3 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((MainItemSum2 - MainItemSum3) * 100) / MainItemSum3, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(4).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curIndexMainItem).SubItems(5).Text = Trim(MainItemSum4.ToString)
                            ListView1.Items(curIndexMainItem).SubItems(6).Text = Trim(MainItemSum5.ToString)

                            If MainItemSum5 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((MainItemSum2 - MainItemSum5) * 100) / MainItemSum5, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(7).Text = Trim(tmpDoubleValConn.ToString) & "%"

                            ListView1.Items(curIndexMainItem).SubItems(8).Text = Trim(MainItemSum6.ToString)

                            If MainItemSum6 = 0 Then
                                tmpDoubleValConn = 100
                            Else
                                tmpDoubleValConn = Round(((MainItemSum4 - MainItemSum6) * 100) / MainItemSum6, 2)
                            End If

                            ListView1.Items(curIndexMainItem).SubItems(9).Text = Trim(tmpDoubleValConn.ToString) & "%"
                        End If

                    End If


                End If
            End If

            ' The rows now live in ListView1, so the shared data set is emptied.
            mds.Clear()
        End If

        Exit Sub
err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inverts each of CheckBoxX1 to CheckBoxX22 on its own, so a mixed selection becomes its
    ''' opposite rather than all on or all off. CheckBoxX25, which picks the column layout, is left
    ''' alone. An error stops the toggling at that box and is cleared without a message.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_Renamed
        If CheckBoxX1.Checked = True Then
            CheckBoxX1.Checked = False
        Else
            CheckBoxX1.Checked = True
        End If
        If CheckBoxX2.Checked = True Then
            CheckBoxX2.Checked = False
        Else
            CheckBoxX2.Checked = True
        End If
        If CheckBoxX3.Checked = True Then
            CheckBoxX3.Checked = False
        Else
            CheckBoxX3.Checked = True
        End If
        If CheckBoxX4.Checked = True Then
            CheckBoxX4.Checked = False
        Else
            CheckBoxX4.Checked = True
        End If
        If CheckBoxX5.Checked = True Then
            CheckBoxX5.Checked = False
        Else
            CheckBoxX5.Checked = True
        End If

        If CheckBoxX6.Checked = True Then
            CheckBoxX6.Checked = False
        Else
            CheckBoxX6.Checked = True
        End If

        If CheckBoxX7.Checked = True Then
            CheckBoxX7.Checked = False
        Else
            CheckBoxX7.Checked = True
        End If
        If CheckBoxX8.Checked = True Then
            CheckBoxX8.Checked = False
        Else
            CheckBoxX8.Checked = True
        End If
        If CheckBoxX9.Checked = True Then
            CheckBoxX9.Checked = False
        Else
            CheckBoxX9.Checked = True
        End If
        If CheckBoxX10.Checked = True Then
            CheckBoxX10.Checked = False
        Else
            CheckBoxX10.Checked = True
        End If
        If CheckBoxX11.Checked = True Then
            CheckBoxX11.Checked = False
        Else
            CheckBoxX11.Checked = True
        End If

        If CheckBoxX12.Checked = True Then
            CheckBoxX12.Checked = False
        Else
            CheckBoxX12.Checked = True
        End If

        If CheckBoxX13.Checked = True Then
            CheckBoxX13.Checked = False
        Else
            CheckBoxX13.Checked = True
        End If
        If CheckBoxX14.Checked = True Then
            CheckBoxX14.Checked = False
        Else
            CheckBoxX14.Checked = True
        End If
        If CheckBoxX15.Checked = True Then
            CheckBoxX15.Checked = False
        Else
            CheckBoxX15.Checked = True
        End If
        If CheckBoxX16.Checked = True Then
            CheckBoxX16.Checked = False
        Else
            CheckBoxX16.Checked = True
        End If
        If CheckBoxX17.Checked = True Then
            CheckBoxX17.Checked = False
        Else
            CheckBoxX17.Checked = True
        End If

        If CheckBoxX18.Checked = True Then
            CheckBoxX18.Checked = False
        Else
            CheckBoxX18.Checked = True
        End If

        If CheckBoxX19.Checked = True Then
            CheckBoxX19.Checked = False
        Else
            CheckBoxX19.Checked = True
        End If

        If CheckBoxX20.Checked = True Then
            CheckBoxX20.Checked = False
        Else
            CheckBoxX20.Checked = True
        End If

        If CheckBoxX21.Checked = True Then
            CheckBoxX21.Checked = False
        Else
            CheckBoxX21.Checked = True
        End If

        If CheckBoxX22.Checked = True Then
            CheckBoxX22.Checked = False
        Else
            CheckBoxX22.Checked = True
        End If

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmReportPlanSet modally. ShowDialog returns only after that form closes, so
    ''' m_blnUpdateFlag is read once the user is done with it. A form shown with ShowDialog is not
    ''' disposed when it closes, so it is disposed here explicitly. Errors are cleared without a
    ''' message.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_Renamed
        Dim tmprepForm As frmReportPlanSet
        tmprepForm = New frmReportPlanSet
        tmprepForm.ShowDialog()

        If tmprepForm.m_blnUpdateFlag = True Then
        End If
        tmprepForm.Dispose()
        tmprepForm = Nothing

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
End Class
