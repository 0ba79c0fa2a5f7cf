' Builds and refreshes a hotel daily statistics report in a ListView and handles the form's
' buttons and date picker. RefreshHotelReport drives a refresh: it rebuilds the columns through
' ReCreateColText and calls RefreshHotelAllSumTJ. It then loads the rows of TR_RepHotelDayReport
' for the chosen date and chain and turns each row into a ListViewItem. Optionally it hands on to
' RefreshHotelAllItemTJ or RefreshHotelAllItemTJPos to append further sections. The shared fields
' sqlstr, mds and m_mds carry the query text and result sets between these steps. The other
' handlers print the list, open the related list form, clamp the date and close the form.
Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Sets the ListView columns for the chosen layout. With CheckBoxX25 checked there are 14
    ''' columns, adding plan and completion columns for month and year; otherwise there are 10.
    ''' Columns are rebuilt only while m_blnHadRefColumnsFlag is False, and the flag is set
    ''' afterwards, so later calls keep the existing columns until something resets it. Errors are
    ''' cleared silently.
    ''' </summary>
    Private Sub ReCreateColText()  '动态改变栏目

        On Error GoTo err_
        ' ButtonX5 follows the extended-layout checkbox on every call, even when the columns are
        ' not rebuilt.
        If CheckBoxX25.Checked = True Then
            ButtonX5.Visible = True
        Else
            ButtonX5.Visible = False
        End If
        If m_blnHadRefColumnsFlag = False Then
            ' The column count must match the sub-item count RefreshHotelReport adds per row: 9
            ' sub-items plus the text in the short layout, and 13 plus the text in the extended
            ' one.
            ListView1.Columns.Clear()

            If CheckBoxX25.Checked = True Then
                ListView1.Columns.Add("项目", 150)
                ListView1.Columns.Add("本日", 70, HorizontalAlignment.Right)
                ListView1.Columns.Add("本月累计", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("本月计划", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("完成%", 60, HorizontalAlignment.Right)
                ListView1.Columns.Add("上月同期", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("同比增长", 62, HorizontalAlignment.Right)
                ListView1.Columns.Add("本年累计", 85, HorizontalAlignment.Right)
                ListView1.Columns.Add("本年计划", 85, HorizontalAlignment.Right)
                ListView1.Columns.Add("完成%", 60, HorizontalAlignment.Right)
                ListView1.Columns.Add("上年同月", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("月增长%", 60, HorizontalAlignment.Right)
                ListView1.Columns.Add("上年累计", 85, HorizontalAlignment.Right)
                ListView1.Columns.Add("年增长%", 60, HorizontalAlignment.Right)
            Else
                ListView1.Columns.Add("项目", 150)
                ListView1.Columns.Add("本日", 70, HorizontalAlignment.Right)
                ListView1.Columns.Add("本月累计", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("上月同期", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("同比增长", 62, HorizontalAlignment.Right)
                ListView1.Columns.Add("本年累计", 85, HorizontalAlignment.Right)
                ListView1.Columns.Add("上年同月", 75, HorizontalAlignment.Right)
                ListView1.Columns.Add("月增长%", 60, HorizontalAlignment.Right)
                ListView1.Columns.Add("上年累计", 85, HorizontalAlignment.Right)
                ListView1.Columns.Add("年增长%", 60, HorizontalAlignment.Right)
            End If
            m_blnHadRefColumnsFlag = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole report from TR_RepHotelDayReport for the date in DateTime1. Any error
    ''' skips the rest of the refresh and shows its description.
    ''' </summary>
    Private Sub RefreshHotelReport() '刷新宾馆全部统计
        On Error GoTo err_
        Dim i As Integer
        Dim iNo As Integer
        Dim iParentID As Integer
        Dim strItemName As String
        Dim datDayVal As Double
        Dim datMonthVal As Double
        Dim datMonthValb As Double
        Dim datYearVal As Double
        Dim dLMonthVal As Double
        Dim datLyearVal As Double
        Dim iCount As Integer
        Dim iItemNo As Integer
        Dim i_Selected As Integer
        Dim blnParentFlag As Boolean
        Dim datSub As Double
        Dim dateTemp As Date
        ' Keeps the index of the selected row so selection can be restored by position after the
        ' list is refilled; it falls back to the first row when nothing is selected.
        i_Selected = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            i_Selected = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ReCreateColText()

        '开始分析,判断是否有房费
        sqlstr = "SELECT c.DepartName FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c " & _
                "WHERE b.Bill_No=a.Bill_No And a.BillState=2"

        ' The chain number has its single quotes doubled before it is concatenated, so it cannot
        ' end the SQL string literal. The query collects the names of departments having bills in
        ' state 2 for this chain.
        sqlstr = sqlstr + " And a.DListNo=c.ListNo" & _
            " AND c.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY c.DepartName"

        ' The previous department result is cleared before it is replaced by the new query result.
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If

        m_mds = GetDateSet(sqlstr, True, False)


        '开始取值
        RefreshHotelAllSumTJ()

        ' Running number for top-level items. It is later passed on (plus one) so appended
        ' sections continue the numbering.
        iItemNo = 0
        sqlstr = "SELECT * FROM TR_RepHotelDayReport WHERE HotelDate='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & _
            "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' With CheckBoxX23 checked, types 3, 4 and 6 keep only their SubID=0 summary row, while
        ' every other type keeps all its rows.
        If Me.CheckBoxX23.Checked = True Then
            sqlstr = sqlstr & " And ((TypeID=3 And SubID=0) OR (TypeID=4 And SubID=0) Or (TypeID=6 And SubID=0) Or (TypeID<>3 And TypeID<>4 And TypeID<>6))"
        End If

        ' Each unchecked category checkbox excludes one TypeID. The mapping is not in checkbox
        ' order: for example CheckBoxX10 excludes 12, CheckBoxX12 excludes 11, and CheckBoxX14
        ' excludes 17.
        If Me.CheckBoxX1.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>2"
        End If
        If Me.CheckBoxX2.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>3"
        End If
        If Me.CheckBoxX3.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>4"
        End If
        If Me.CheckBoxX4.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>5"
        End If
        If Me.CheckBoxX5.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>6"
        End If
        If Me.CheckBoxX6.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>7"
        End If
        If Me.CheckBoxX7.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>8"
        End If
        If Me.CheckBoxX8.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>9"
        End If
        If Me.CheckBoxX9.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>10"
        End If
        If Me.CheckBoxX10.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>12"
        End If
        If Me.CheckBoxX11.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>13"
        End If
        If Me.CheckBoxX12.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>11"
        End If
        If Me.CheckBoxX13.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>14"
        End If
        If Me.CheckBoxX14.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>17"
        End If
        If Me.CheckBoxX15.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>18"
        End If
        If Me.CheckBoxX16.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>19"
        End If
        If Me.CheckBoxX17.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>20"
        End If
        If Me.CheckBoxX18.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>21"
        End If
        If Me.CheckBoxX19.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>22"
        End If
        If Me.CheckBoxX20.Checked = False Then
            sqlstr = sqlstr & " AND TypeID<>23"
        End If

        ' Ordering by TypeID then SubID puts each SubID=0 header row before its detail rows, which
        ' the numbering and indentation below rely on.
        sqlstr = sqlstr & " ORDER BY TypeID ASC, SubID ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim lvItem As ListViewItem
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then

                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then

                    iCount = iCount - 1
                    iParentID = 0
                    For i = 0 To iCount
                        lvItem = New ListViewItem
                        ' A NULL SubID becomes 0, so such a row is treated as a numbered top-level
                        ' item.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SubID")) Then
                            iNo = CInt(mds.Tables(0).Rows(i).Item("SubID"))
                        Else
                            iNo = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeID")) Then
                            iParentID = CInt(mds.Tables(0).Rows(i).Item("TypeID"))
                        Else
                            iParentID = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            strItemName = Trim(CStr(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            strItemName = " "
                        End If
                        blnParentFlag = False
                        ' SubID 0 rows get a running number and a grey background applied to the
                        ' whole row. For example, the third header becomes "3.<name>".
                        If iNo = 0 Then '如果是大项
                            iItemNo = iItemNo + 1
                            lvItem.Text = Trim(iItemNo.ToString) & "." & strItemName
                            lvItem.BackColor = Color.WhiteSmoke
                            lvItem.UseItemStyleForSubItems = True
                            ' These three named headers carry no values of their own. They get
                            ' only blank cells: 9 in the short layout and 13 in the extended one,
                            ' matching the column count.
                            If strItemName = "住房项目统计" Or strItemName = "会员综合项目统计" Or strItemName = "协议应收账款统计" Then
                                blnParentFlag = True
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                                If CheckBoxX25.Checked = True Then
                                    lvItem.SubItems.Add(" ")
                                    lvItem.SubItems.Add(" ")
                                    lvItem.SubItems.Add(" ")
                                    lvItem.SubItems.Add(" ")
                                End If
                            End If
                        Else '如果是小项
                            ' Detail rows are indented with two spaces instead of numbered.
                            lvItem.Text = "  " & strItemName
                        End If
                        If blnParentFlag = False Then


                            ' Day values are shown even when zero, unlike the month and year
                            ' values below, which are blanked when zero. TypeID 3 values get a "%"
                            ' suffix.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("DayVal")) Then
                                datDayVal = CDbl(mds.Tables(0).Rows(i).Item("DayVal"))
                                If iParentID = 3 Then
                                    lvItem.SubItems.Add(Trim(datDayVal.ToString) & "%")
                                Else
                                    lvItem.SubItems.Add(Trim(datDayVal.ToString))
                                End If
                            Else
                                lvItem.SubItems.Add(" ")
                            End If


                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("MonthVal")) Then
                                datMonthVal = CDbl(mds.Tables(0).Rows(i).Item("MonthVal"))

                                If datMonthVal = 0 Then
                                    lvItem.SubItems.Add(" ")
                                Else
                                    If iParentID = 3 Then
                                        lvItem.SubItems.Add(Trim(datMonthVal.ToString) & "%")
                                    Else
                                        lvItem.SubItems.Add(Trim(datMonthVal.ToString))
                                    End If
                                End If
                            Else
                                ' A NULL month value counts as 0 in the growth calculations below,
                                ' but shows as blank.
                                datMonthVal = 0
                                lvItem.SubItems.Add(" ")
                            End If

                            ' In the extended layout, two blank cells fill the month-plan and
                            ' completion columns, which this method leaves empty.
                            If CheckBoxX25.Checked = True Then
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("MonthValB")) Then
                                datMonthValb = CDbl(mds.Tables(0).Rows(i).Item("MonthValB"))

                                If datMonthValb = 0 Then
                                    lvItem.SubItems.Add(" ")
                                Else
                                    If iParentID = 3 Then
                                        lvItem.SubItems.Add(Trim(datMonthValb.ToString) & "%")
                                    Else
                                        lvItem.SubItems.Add(Trim(datMonthValb.ToString))
                                    End If
                                End If
                            Else
                                datMonthValb = 0
                                lvItem.SubItems.Add(" ")
                            End If

                            ' Growth of this month over MonthValB, in percent to 2 decimals. For
                            ' example, 1200 against 1000 gives (200*100/1000) = "20%". When
                            ' MonthValB is 0 or NULL the result is fixed at "100%". A month value
                            ' of 0 against 500 gives "-100%".
                            If datMonthValb = 0 Then
                                datSub = 100
                            Else
                                datSub = Math.Round((datMonthVal - datMonthValb) * 100 / datMonthValb, 2)
                            End If
                            lvItem.SubItems.Add(Trim(datSub.ToString) & "%")


                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("YearVal")) Then
                                datYearVal = CDbl(mds.Tables(0).Rows(i).Item("YearVal"))

                                If datYearVal = 0 Then
                                    lvItem.SubItems.Add(" ")
                                Else
                                    If iParentID = 3 Then
                                        lvItem.SubItems.Add(Trim(datYearVal.ToString) & "%")
                                    Else
                                        lvItem.SubItems.Add(Trim(datYearVal.ToString))
                                    End If
                                End If
                            Else

                                datYearVal = 0
                                lvItem.SubItems.Add(" ")
                            End If
                            If CheckBoxX25.Checked = True Then
                                lvItem.SubItems.Add(" ")
                                lvItem.SubItems.Add(" ")
                            End If

                            ' datDayVal is reused here to hold LMonthVal, the same month last
                            ' year. The day value was already written to its cell above.
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("LMonthVal")) Then
                                datDayVal = CDbl(mds.Tables(0).Rows(i).Item("LMonthVal"))

                                If datDayVal = 0 Then
                                    lvItem.SubItems.Add(" ")
                                Else
                                    If iParentID = 3 Then
                                        lvItem.SubItems.Add(Trim(datDayVal.ToString) & "%")
                                    Else
                                        lvItem.SubItems.Add(Trim(datDayVal.ToString))
                                    End If
                                End If
                            Else
                                datDayVal = 0
                                lvItem.SubItems.Add(" ")
                            End If

                            ' Monthly growth against the same month last year uses the same rule:
                            ' for example, 1500 against 1200 gives 25, and a zero base gives 100%.
                            If datDayVal = 0 Then
                                datSub = 100
                            Else
                                datSub = Math.Round((datMonthVal - datDayVal) * 100 / datDayVal, 2)
                            End If
                            lvItem.SubItems.Add(Trim(datSub.ToString) & "%")

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("LYearVal")) Then
                                datLyearVal = CDbl(mds.Tables(0).Rows(i).Item("LYearVal"))

                                If datLyearVal = 0 Then
                                    lvItem.SubItems.Add(" ")
                                Else
                                    If iParentID = 3 Then
                                        lvItem.SubItems.Add(Trim(datLyearVal.ToString) & "%")
                                    Else
                                        lvItem.SubItems.Add(Trim(datLyearVal.ToString))
                                    End If
                                End If
                            Else
                                datLyearVal = 0
                                lvItem.SubItems.Add(" ")
                            End If

                            ' Year-to-date growth against last year's cumulative total. With 0 or
                            ' NULL last year, the result is shown as "100%".
                            If datLyearVal = 0 Then
                                datSub = 100
                            Else
                                datSub = Math.Round((datYearVal - datLyearVal) * 100 / datLyearVal, 2)
                            End If
                            lvItem.SubItems.Add(Trim(datSub.ToString) & "%")
                        End If

                        ' Detail rows highlight only the last-month and growth columns: indices 3
                        ' and 4 in the short layout, 5 and 6 in the extended one. Per-cell colours
                        ' need UseItemStyleForSubItems turned off.
                        If iNo <> 0 Then
                            If CheckBoxX25.Checked = True Then
                                lvItem.SubItems.Item(5).BackColor = Color.WhiteSmoke
                                lvItem.SubItems.Item(6).BackColor = Color.WhiteSmoke
                            Else
                                lvItem.SubItems.Item(3).BackColor = Color.WhiteSmoke
                                lvItem.SubItems.Item(4).BackColor = Color.WhiteSmoke
                            End If
                            lvItem.UseItemStyleForSubItems = False
                        End If
                        Me.ListView1.Items.Add(lvItem)
                    Next
                End If
            End If
            ' The result set is cleared once the rows have been copied into the list.
            mds.Clear()
        End If

        ' Extra sections are appended only when CheckBoxX21 is checked. CheckBoxX22 picks which of
        ' the two routines builds them, and numbering continues from the last header number.
        If CheckBoxX21.Checked = True Then
            If CheckBoxX22.Checked = True Then
                RefreshHotelAllItemTJ(iItemNo + 1)
            Else
                RefreshHotelAllItemTJPos(iItemNo + 1)
            End If
        End If
        ' Selection is restored only if the old index still exists. A shorter list leaves nothing
        ' selected.
        If ListView1.Items.Count > i_Selected Then
            ListView1.Items.Item(i_Selected).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
' Any failure along the way stops the refresh, hides the wait indicator and shows the error text.
' Rows already added stay in the list.
err_:
        UcWaiterFor1.Visible = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens the ListView print setup dialog with a title made of the form caption, the report date
    ''' and the time from DateTime2. The subtitle says average room rate excludes free and hourly
    ''' rooms, and adds the print time and user name.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_
        Dim fPrint As frmListViewPrintSet
        fPrint = New frmListViewPrintSet
        fPrint.m_objListView = ListView1
        fPrint.m_strReportTitle = Me.Text & "——" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " " & Me.DateTime2.Value.ToString("HH:mm")
        fPrint.m_strReportSubTitle = " 注:平均房价统计不包含免费房和钟点房, " & "打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        fPrint.ShowDialog()
        ' When the dialog reports that settings were saved, ReadReportConfigSub reloads them onto
        ' the list. Its result decides whether column headers are clickable.
        If fPrint.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        fPrint.Dispose()
        fPrint = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the hotel list report for the selected day. An existing MDI child of that type is
    ''' reused and refreshed rather than opening a second copy. The loop exits the sub as soon as
    ''' one is found.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        Dim fChr As Form
        Dim i As Integer

        For Each fChr In frmMain.MdiChildren
            If TypeOf fChr Is frmReportHotelSitedList Then
                fChr.Activate()
                fChr.WindowState = FormWindowState.Maximized
                DirectCast(fChr, frmReportHotelSitedList).RefreshNewHotelDay(Me.DateTime1.Value.Date)
                Exit Sub
            End If
        Next     '未找到该窗体则新建窗体
        ' No open instance was found, so a new one is created for the date, attached to the main
        ' MDI window and maximized.
        fChr = New frmReportHotelSitedList(Me.DateTime1.Value.Date)
        fChr.MdiParent = frmMain
        fChr.Show()
        fChr.WindowState = FormWindowState.Maximized
        Exit Sub
err_:
        Err.Clear()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless long-range reporting is allowed, a date earlier than the report server day is moved
    ''' to that day. The time of day already chosen is kept.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date and the time are joined as text and parsed back with CDate. Assigning
                ' Value raises ValueChanged again for the adjusted date.
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The refresh button runs the whole report rebuild.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        RefreshHotelReport()
    End Sub
End Class
