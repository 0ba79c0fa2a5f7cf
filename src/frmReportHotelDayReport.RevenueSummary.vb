' Builds a one-day revenue summary for the current chain in ListView1 from the date in DateTime1
' and the cut-off time in DateTime2. A single UNION query returns one row each for room, catering,
' meeting and other revenue, with six columns: day, month-to-date, last month's same span,
' year-to-date, last year's same span, and last year's year-to-date. Each row becomes a list item
' with period-on-period percentages, and a "营业收入" total row follows. When CheckBoxX25 is checked,
' two blank columns are reserved after the month-to-date and year-to-date figures, and
' TR_RepHotelPlan values are then handed to SetRowItemPlanVal. That plan step therefore has to run
' after the revenue rows exist. The form fields sqlstr and mds carry the query text and its
' DataSet between the steps.
Imports DevComponents.DotNetBar
Imports Microsoft.Office.Interop

Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Derives every date window as text first, concatenates one SQL statement from them, and reads
    ''' the result through GetDateSet. It then appends one ListViewItem per result row plus a total
    ''' row. It never clears ListView1, so anything already in the list stays ahead of the new rows.
    ''' </summary>
    Private Sub RefreshHotelAllSumTJ()
        ' Any runtime error jumps to L0, where its description is shown and it is cleared, and rows
        ' already added to ListView1 stay in the list.
        On Error GoTo L0

        Dim MoneyValB As Double
        Dim MoneyVal, MoneyValC, MoneyValD As Double
        Dim OneLstviewItem As ListViewItem
        Dim Rsc, r As Integer
        Dim strEDate1, strSDate1, strEDate2 As String
        Dim strEDate1B, strSDate1B, strSDate2 As String
        Dim strSDate, strYDate, strLMDate As String
        Dim ItemName, strSumItem As String
        ' AllVal, AllValC, AllValD and AllValB accumulate the day, month, last-month and year
        ' columns across rows for the total row. StepValue holds each percentage before it is
        ' formatted.
        Dim AllVal, AllValB, AllValC, AllValD, StepValue As Double

        Dim dEndTime As DateTime

        Dim iNum As Integer
        ' FValLY and FValALY accumulate the LMonthVal and LYearVal columns for the total row.
        Dim FValLY, FValALY As Double
        Dim RowTitleRsc As String
        Dim dRowVal As Double


        ' The business day runs from the chosen date at the DateTime2 time to the same time one
        ' day later. For the 15th at 06:00, that is 15th 06:00 through 16th 06:00:00.
        dEndTime = DateTime1.Value
        strSDate = dEndTime.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm")
        dEndTime = main_ParamList.StringToDate(strSDate)
        strEDate1 = dEndTime.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")

        ' Mid keeps "yyyy-MM-" (8 chars) or "yyyy-" (5 chars) so the day or month-and-day can be
        ' replaced by 01. On the 15th, this gives month start as the 1st at the cut-off time and
        ' year start as the first of January at that time.
        dEndTime = DateTime1.Value
        strSDate1 = Mid(dEndTime.ToString("yyyy-MM-dd"), 1, 8) & "01 " & DateTime2.Value.ToString("HH:mm")
        dEndTime = DateTime1.Value
        strYDate = Mid(dEndTime.ToString("yyyy-MM-dd"), 1, 5) & "01-01 " & DateTime2.Value.ToString("HH:mm")

        ' The last-month window shifts both ends of the month-to-date window back one month. On
        ' the 15th at 06:00, it runs from the 1st of the previous month to the 16th of that month
        ' at 06:00:00.
        dEndTime = main_ParamList.StringToDate(strSDate1)
        strSDate1B = dEndTime.AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")
        dEndTime = main_ParamList.StringToDate(strEDate1)
        strEDate1B = dEndTime.AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")

        ' These windows shift the month-to-date window and the year start back one year. LMonthVal
        ' below uses strSDate2 to strEDate2, and LYearVal uses strLMDate to strEDate2.
        dEndTime = main_ParamList.StringToDate(strSDate1)
        strSDate2 = dEndTime.AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        dEndTime = main_ParamList.StringToDate(strEDate1)
        strEDate2 = dEndTime.AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        dEndTime = main_ParamList.StringToDate(strYDate)
        strLMDate = dEndTime.AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")

        ' strSumItem separates meeting items from the rest. Catering takes bill items whose type
        ' differs from it, meeting takes items whose type equals it, and other revenue takes
        ' consumption items whose type differs from it.
        strSumItem = "会议费"
        ItemName = ""
        ' The text from GetDepartPDNames is appended unchanged right after each other-revenue
        ' WHERE clause below. It must therefore read as a continuation of those conditions.
        If CheckBoxX24.Checked = True Then
            ItemName = GetDepartPDNames()
        End If

        ' Each outer SELECT carries a distinct MRID, so UNION cannot merge the four category rows.
        ' Room revenue is read as stored figures from TR_RepHotelDayReport (TypeID=5, SubID=0) for
        ' the chosen date rather than summed from bills.
        sqlstr = "SELECT 0 AS MRID,'客房收入' AS ItemName,DayVal,MonthVal,MonthValB,YearVal,LMonthVal,LYearVal"    'SubID=0 时表示的客房收入
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And TypeID=5 AND SubID=0"
        '餐饮收入
        sqlstr = sqlstr & " UNION SELECT 1 AS MRID,'餐饮收入' ItemName,Sum(DayVal)AS DayVal,SUM(MonthVal)AS MonthVal,SUM(MonthValB)AS MonthValB,SUM(YearVal)AS YearVal,"
        sqlstr = sqlstr & " SUM(LMonthVal)AS LMonthVal,SUM(LYearVal)AS LYearVal FROM ("
        ' Each inner SELECT fills exactly one of the six columns and sets the others to 0. The
        ' outer SUM then folds them into one row. A window with no matching bills yields NULL in
        ' its column, and the outer SUM ignores that NULL.
        sqlstr = sqlstr & " SELECT cast(Sum(b.ItemValue) as decimal(18,2)) AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        ' Only bills with BillState=2 count, matched on ReckonTime, and both window ends are
        ' inclusive.
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS DayVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate1 & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS DayVal,0 AS MonthVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate1B & "' And a.ReckonTime<= '" & strEDate1B & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS DayVal,0 AS MonthVal,0 AS MonthValB,cast(Sum(b.ItemValue) as decimal(18,2)) AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strYDate & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate2 & "' And a.ReckonTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strLMDate & "' And a.ReckonTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType<>'" & strSumItem & "'"
        sqlstr = sqlstr & " )t"
        '会议收入
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID, '会议收入' AS ItemName,Sum(DayVal)AS DayVal,SUM(MonthVal)AS MonthVal,SUM(MonthValB)AS MonthValB,SUM(YearVal)AS YearVal,"
        sqlstr = sqlstr & " SUM(LMonthVal)AS LMonthVal,SUM(LYearVal)AS LYearVal FROM ("
        ' The '1' tag marks bill-based sums and the later '2' tag marks consumption-list sums.
        ' UNION drops identical rows, so without the tag an equal bill total and consumption total
        ' in the same column would be counted once.
        sqlstr = sqlstr & " SELECT '1' AS ItemName,cast(Sum(b.ItemValue) as decimal(18,2)) AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '1' AS ItemName,0 AS DayVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate1 & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '1' AS ItemName,0 AS DayVal,0 AS MonthVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate1B & "' And a.ReckonTime<= '" & strEDate1B & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '1' AS ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,cast(Sum(b.ItemValue) as decimal(18,2)) AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strYDate & "' And a.ReckonTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '1' AS ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strSDate2 & "' And a.ReckonTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '1' AS ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,cast(Sum(b.ItemValue) as decimal(18,2)) AS LYearVal"
        sqlstr = sqlstr & " FROM TCP_Bill_Inform a,TCP_Bill_Item b Where b.Bill_No=a.Bill_No And a.BillState=2 And a.ReckonTime>= '" & strLMDate & "' And a.ReckonTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.ItemType='" & strSumItem & "'"

        ' Meeting revenue also includes consumption records, matched on TradeTime. Those records
        ' are tied to the chain through TR_Order_Inform, and zero-value entries are skipped.
        sqlstr = sqlstr & " UNION SELECT '2' AS ItemName,cast(Sum(a.Item_Value) as decimal(18,2)) AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate1 & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate1B & "' And a.TradeTime<= '" & strEDate1B & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,cast(Sum(a.Item_Value) as decimal(18,2)) AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strYDate & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate2 & "' And a.TradeTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strLMDate & "' And a.TradeTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type='" & strSumItem & "'"
        sqlstr = sqlstr & " )t"

        '其他收入
        sqlstr = sqlstr & " UNION SELECT 3 AS MRID, '其他收入' AS ItemName,Sum(DayVal)AS DayVal,SUM(MonthVal)AS MonthVal,SUM(MonthValB)AS MonthValB,SUM(YearVal)AS YearVal,"
        sqlstr = sqlstr & " SUM(LMonthVal)AS LMonthVal,SUM(LYearVal)AS LYearVal FROM ("
        ' Other revenue starts from every consumption record not of the strSumItem type, in the
        ' same six windows as above.
        sqlstr = sqlstr & " SELECT '2' AS ItemName,cast(Sum(a.Item_Value) as decimal(18,2)) AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        ' The Length > 1 test skips the fragment when GetDepartPDNames returned nothing or a
        ' single character, or when CheckBoxX24 is off and ItemName stays empty.
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate1 & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate1B & "' And a.TradeTime<= '" & strEDate1B & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,cast(Sum(a.Item_Value) as decimal(18,2)) AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strYDate & "' And a.TradeTime<= '" & strEDate1 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strSDate2 & "' And a.TradeTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If
        sqlstr = sqlstr & " UNION SELECT '2' ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,cast(Sum(a.Item_Value) as decimal(18,2)) AS LYearVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b Where a.Order_No=b.Order_No And a.Item_Value<>0 And a.TradeTime>= '" & strLMDate & "' And a.TradeTime<= '" & strEDate2 & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_Type<>'" & strSumItem & "'"
        If ItemName.Length > 1 Then
            sqlstr = sqlstr & ItemName
        End If

        ' The stored room revenue figures are added back negated, so other revenue equals
        ' qualifying consumption minus room revenue. The '3' tag keeps this row apart from the '2'
        ' rows under UNION.
        sqlstr = sqlstr & " UNION SELECT '3' AS ItemName,cast((0-DayVal) as decimal(18,2)) AS DayVal,cast((0-MonthVal) as decimal(18,2)) AS MonthVal,cast((0-MonthValB) as decimal(18,2)) AS MonthValB,cast((0-YearVal) as decimal(18,2)) AS YearVal,cast((0-LMonthVal) as decimal(18,2)) AS LMonthVal,cast((0-LYearVal) as decimal(18,2)) AS LYearVal"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And TypeID=5 AND SubID=0"
        sqlstr = sqlstr & " )t"

        ' mds is a form-level DataSet that is reused. It is cleared before being replaced, and
        ' cleared again after each use.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then

                ' Rsc becomes the last row index so the loop runs from 0 to Rsc inclusive.
                Rsc = mds.Tables(0).Rows.Count
                If Rsc > 0 Then
                    iNum = 0
                    AllVal = 0 : AllValB = 0 : AllValC = 0 : AllValD = 0
                    FValLY = 0 : FValALY = 0
                    Rsc = Rsc - 1
                    For r = 0 To Rsc
                        OneLstviewItem = New ListViewItem
                        ' Sub-item layout, after the item text in index 0, without CheckBoxX25 is
                        ' 1 day, 2 month, 3 last month, 4 % and 5 year. It continues 6 last year's
                        ' month, 7 %, 8 last year's year and 9 %. With CheckBoxX25, blanks occupy
                        ' 3–4 and 8–9, which pushes the others to 5, 6, 7, 10, 11, 12 and 13.
                        If IsDBNull(mds.Tables(0).Rows(r).Item("ItemName")) = False Then
                            RowTitleRsc = mds.Tables(0).Rows(r).Item("ItemName")
                        Else
                            RowTitleRsc = ""
                        End If
                        OneLstviewItem.Text = RowTitleRsc

                        ' A zero day value is shown as "0", whereas the other amount columns show
                        ' a blank for zero.
                        If IsDBNull(mds.Tables(0).Rows(r).Item("DayVal")) = False Then
                            MoneyValC = mds.Tables(0).Rows(r).Item("DayVal")
                            OneLstviewItem.SubItems.Add(Trim(MoneyValC.ToString))
                            AllVal = AllVal + MoneyValC
                        Else
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' dRowVal keeps the month-to-date value as the numerator for the two month
                        ' percentages below. A NULL is treated as 0.
                        If IsDBNull(mds.Tables(0).Rows(r).Item("MonthVal")) = False Then
                            dRowVal = mds.Tables(0).Rows(r).Item("MonthVal")
                            If dRowVal = 0 Then
                                OneLstviewItem.SubItems.Add(" ")
                            Else
                                OneLstviewItem.SubItems.Add(Trim(dRowVal.ToString))
                            End If

                            AllValC = AllValC + dRowVal
                        Else
                            dRowVal = 0
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' These two blank cells are placeholders for the month plan columns that
                        ' SetRowItemPlanVal fills later.
                        If CheckBoxX25.Checked = True Then
                            OneLstviewItem.SubItems.Add(" ")
                            OneLstviewItem.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(r).Item("MonthValB")) = False Then
                            MoneyValD = mds.Tables(0).Rows(r).Item("MonthValB")
                            If MoneyValD = 0 Then
                                OneLstviewItem.SubItems.Add(" ")
                            Else
                                OneLstviewItem.SubItems.Add(Trim(MoneyValD.ToString))
                            End If

                            AllValD = AllValD + MoneyValD
                        Else
                            MoneyValD = 0
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' With no last-month baseline the percentage is shown as 100%. Otherwise
                        ' it is the change relative to that baseline. For example, month 1200
                        ' against last month 1000 gives (1200-1000)*100/1000 = 20, shown as "20%".
                        If MoneyValD = 0 Then
                            StepValue = 100
                        Else
                            StepValue = Math.Round(((dRowVal - MoneyValD) * 100 / MoneyValD), 2)
                        End If

                        OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                        ' MoneyVal keeps year-to-date for the year-on-year percentage further
                        ' down. A NULL counts as 0.
                        If IsDBNull(mds.Tables(0).Rows(r).Item("YearVal")) = False Then
                            MoneyVal = mds.Tables(0).Rows(r).Item("YearVal")
                            If MoneyVal = 0 Then
                                OneLstviewItem.SubItems.Add(" ")
                            Else
                                OneLstviewItem.SubItems.Add(Trim(MoneyVal.ToString))
                            End If

                            AllValB = AllValB + MoneyVal
                        Else
                            MoneyVal = 0
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' These are placeholders for the year plan columns, placed right after
                        ' year-to-date.
                        If CheckBoxX25.Checked = True Then
                            OneLstviewItem.SubItems.Add(" ")
                            OneLstviewItem.SubItems.Add(" ")
                        End If


                        ' MoneyValC is reused here for last year's same span, overwriting the day
                        ' value read earlier. Both branches set it before the percentage below
                        ' reads it.
                        If IsDBNull(mds.Tables(0).Rows(r).Item("LMonthVal")) = False Then
                            MoneyValC = mds.Tables(0).Rows(r).Item("LMonthVal")
                            If MoneyValC = 0 Then
                                OneLstviewItem.SubItems.Add(" ")
                            Else
                                OneLstviewItem.SubItems.Add(Trim(MoneyValC.ToString))
                            End If

                            FValLY = FValLY + MoneyValC
                        Else
                            MoneyValC = 0
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' This compares this month-to-date with last year's same month span. With
                        ' 0 as the baseline, the percentage again defaults to 100.
                        If MoneyValC = 0 Then
                            StepValue = 100
                        Else
                            StepValue = Math.Round(((dRowVal - MoneyValC) * 100 / MoneyValC), 2)
                        End If

                        OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                        If IsDBNull(mds.Tables(0).Rows(r).Item("LYearVal")) = False Then
                            MoneyValB = mds.Tables(0).Rows(r).Item("LYearVal")
                            If MoneyValB = 0 Then
                                OneLstviewItem.SubItems.Add(" ")
                            Else
                                OneLstviewItem.SubItems.Add(Trim(MoneyValB.ToString))
                            End If

                            FValALY = FValALY + MoneyValB
                        Else
                            MoneyValB = 0
                            OneLstviewItem.SubItems.Add(" ")
                        End If

                        ' This compares year-to-date with last year's year-to-date. For example,
                        ' 5000 against 4000 gives 25.
                        If MoneyValB = 0 Then
                            StepValue = 100
                        Else
                            StepValue = Math.Round(((MoneyVal - MoneyValB) * 100 / MoneyValB), 2)
                        End If

                        OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                        ' Background colours follow the column shift described above. The
                        ' last-month pair is WhiteSmoke in both layouts, and the plan placeholders
                        ' are LightCyan.
                        If CheckBoxX25.Checked = True Then

                            OneLstviewItem.SubItems(5).BackColor = Color.WhiteSmoke
                            OneLstviewItem.SubItems(6).BackColor = Color.WhiteSmoke
                            OneLstviewItem.SubItems(3).BackColor = Color.LightCyan
                            OneLstviewItem.SubItems(4).BackColor = Color.LightCyan
                            OneLstviewItem.SubItems(8).BackColor = Color.LightCyan
                            OneLstviewItem.SubItems(9).BackColor = Color.LightCyan
                        Else
                            OneLstviewItem.SubItems(3).BackColor = Color.WhiteSmoke
                            OneLstviewItem.SubItems(4).BackColor = Color.WhiteSmoke
                        End If



                        ' Sub-item BackColor only shows when the item's own style is not applied
                        ' to every sub-item.
                        OneLstviewItem.UseItemStyleForSubItems = False
                        ListView1.Items.Add(OneLstviewItem)
                    Next


                    '添加合计行
                    OneLstviewItem = New ListViewItem
                    ' The total row is built only when the query returned at least one row. It
                    ' uses the same column layout as the detail rows.
                    OneLstviewItem.Text = "营业收入"

                    ' Unlike detail rows, the total row prints zero sums as "0" instead of blanks.
                    OneLstviewItem.SubItems.Add(Trim(AllVal.ToString))
                    OneLstviewItem.SubItems.Add(Trim(AllValC.ToString))
                    If CheckBoxX25.Checked = True Then
                        OneLstviewItem.SubItems.Add(" ")
                        OneLstviewItem.SubItems.Add(" ")

                    End If
                    OneLstviewItem.SubItems.Add(Trim(AllValD.ToString))

                    ' Percentages are recomputed from the column sums rather than summed from row
                    ' percentages. The same 100% rule applies when a baseline sum is 0.
                    If AllValD = 0 Then
                        StepValue = 100
                    Else
                        StepValue = Math.Round(((AllValC - AllValD) * 100 / AllValD), 2)
                    End If

                    OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                    OneLstviewItem.SubItems.Add(Trim(AllValB.ToString))
                    If CheckBoxX25.Checked = True Then
                        OneLstviewItem.SubItems.Add(" ")
                        OneLstviewItem.SubItems.Add(" ")
                    End If
                    ' The total for last year's same span goes in the same column slot as
                    ' LMonthVal in the detail rows.
                    OneLstviewItem.SubItems.Add(Trim(FValLY.ToString))

                    If FValLY = 0 Then
                        StepValue = 100
                    Else
                        StepValue = Math.Round(((AllValC - FValLY) * 100 / FValLY), 2)
                    End If

                    OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                    ' The percentage compares the year-to-date sum with last year's year-to-date
                    ' sum. With a zero baseline it shows 100%.
                    OneLstviewItem.SubItems.Add(Trim(FValALY.ToString))

                    If FValALY = 0 Then
                        StepValue = 100
                    Else
                        StepValue = Math.Round(((AllValB - FValALY) * 100 / FValALY), 2)
                    End If

                    OneLstviewItem.SubItems.Add(Trim(StepValue.ToString) & "%")

                    ' The total row gets the same column colouring as the detail rows so the
                    ' highlighted columns line up.
                    If CheckBoxX25.Checked = True Then
                        OneLstviewItem.SubItems(5).BackColor = Color.WhiteSmoke
                        OneLstviewItem.SubItems(6).BackColor = Color.WhiteSmoke
                        OneLstviewItem.SubItems(3).BackColor = Color.LightCyan
                        OneLstviewItem.SubItems(4).BackColor = Color.LightCyan
                        OneLstviewItem.SubItems(8).BackColor = Color.LightCyan
                        OneLstviewItem.SubItems(9).BackColor = Color.LightCyan
                    Else
                        OneLstviewItem.SubItems(3).BackColor = Color.WhiteSmoke
                        OneLstviewItem.SubItems(4).BackColor = Color.WhiteSmoke
                    End If
                    OneLstviewItem.UseItemStyleForSubItems = False
                    ListView1.Items.Add(OneLstviewItem)
                End If
            End If
            ' The DataSet is emptied once the rows are copied into the list.
            mds.Clear()
        End If

        '获取月指标
        If CheckBoxX25.Checked = True Then
            ' Plan figures are fetched only when the list holds more than one item, as it does
            ' after at least one revenue row plus the total row.
            If ListView1.Items.Count > 1 Then
                dEndTime = DateTime1.Value
                ' In January the month row and the year-start row are the same HotelMonth record,
                ' so both plan columns are read from it directly.
                If dEndTime.Month = 1 Then
                    strSDate1 = Mid(dEndTime.ToString("yyyy-MM-dd"), 1, 7) & "-01"
                    sqlstr = "SELECT ItemName,MonthVal,YearVal FROM TR_RepHotelPlan WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And HotelMonth='" & strSDate1 & "'"
                Else
                    ' strSDate1 and strYDate are reused as "yyyy-MM-01" and "yyyy-01-01". This is
                    ' harmless because the revenue query has already been built.
                    strSDate1 = Mid(dEndTime.ToString("yyyy-MM-dd"), 1, 7) & "-01"
                    strYDate = Mid(dEndTime.ToString("yyyy-MM-dd"), 1, 4) & "-01-01"
                    ' The month plan comes from this month's record and the year plan from the
                    ' year-start record. Both are merged per ItemName by GROUP BY and SUM, since
                    ' each branch zeroes the other's column.
                    sqlstr = "SELECT ItemName,SUM(MonthVal)AS MonthVal,SUM(YearVal)AS YearVal FROM ("
                    sqlstr = sqlstr & " SELECT ItemName,MonthVal,0 AS YearVal FROM TR_RepHotelPlan WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And HotelMonth='" & strSDate1 & "'"
                    sqlstr = sqlstr & " UNION SELECT ItemName,0 AS MonthVal,YearVal FROM TR_RepHotelPlan WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And HotelMonth='" & strYDate & "'"
                    sqlstr = sqlstr & ")t GROUP BY ItemName"
                End If

                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        Rsc = mds.Tables(0).Rows.Count
                        If Rsc > 0 Then
                            ' Rsc here is the plan row count, not a last index, so the loop stops
                            ' at Rsc - 1.
                            For r = 0 To Rsc - 1
                                If IsDBNull(mds.Tables(0).Rows(r).Item("ItemName")) = False Then
                                    RowTitleRsc = mds.Tables(0).Rows(r).Item("ItemName")
                                Else
                                    RowTitleRsc = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(r).Item("MonthVal")) = False Then
                                    AllVal = mds.Tables(0).Rows(r).Item("MonthVal")
                                Else
                                    AllVal = 0
                                End If
                                If IsDBNull(mds.Tables(0).Rows(r).Item("YearVal")) = False Then
                                    AllValB = mds.Tables(0).Rows(r).Item("YearVal")
                                Else
                                    AllValB = 0
                                End If
                                ' AllVal and AllValB are reused as scratch for the plan values.
                                ' The total row has already been added, so this does not affect
                                ' it. SetRowItemPlanVal receives the item name, the month and year
                                ' plan values, and the plan row count.
                                SetRowItemPlanVal(RowTitleRsc, AllVal, AllValB, Rsc)

                            Next
                        End If
                    End If
                End If
            End If
        End If
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
L0:
        ' The error text is shown as an exclamation box and cleared. The method then ends without
        ' retrying or removing partial rows.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
