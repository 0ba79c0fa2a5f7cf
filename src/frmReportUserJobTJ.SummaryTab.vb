' Builds a summary report in ListView2 from SQL aggregates over a chosen date range, with optional
' customer-type and operator filters. RefreshItemTJ has two modes. With CheckBoxX3 checked, it
' reads five room-count rows from TR_RepHotelDayList. Otherwise it unions consumption totals by
' item type and by item name with room-count rows from the order tables, and lays them out in MRID
' groups with subtotals and spacer rows. Both modes end by rewriting the stay-days row so hourly
' rooms count as a fraction of a day. The method fills and clears the shared dataset field mds,
' and restores the earlier selection by index.
Partial Public Class frmReportUserJobTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Reads every filter from the form's controls, runs one UNION query through GetDateSet and
    ''' redraws ListView2 from scratch. Columns are name, count and value. The day total in the
    ''' fifth row is recomputed afterwards from the first row and the hourly-room figures collected
    ''' during the loop. lxx and tkk start at zero on each call because they are locals.
    ''' </summary>
    Private Sub RefreshItemTJ()
        ' Any runtime error jumps to Err_sql, which clears it and leaves the method. Rows added
        ' before the error stay in the list, and the earlier selection is not restored.
        On Error GoTo Err_sql
        Dim rec As Double, rst As Double, rec2 As Double, rst2 As Double
        Dim XuHao As Integer, iC209 As Integer
        Dim i As Integer, X As Integer
        Dim iTag As Integer = 0
        Dim strj As String, lvi As ListViewItem
        Dim lxx As Double, tkk As Double, sumDays As Double
        ' Remembers only the index of the selected row, not the row itself. After the refill,
        ' whatever row now sits at that index gets selected, if the list is long enough.
        If ListView2.SelectedItems.Count > 0 Then
            iTag = ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()

        ' Set before the query runs, so it holds even when the query or the fill fails later.
        TabControl1.Tabs(1).Tag = "1"

        '今日营业的收入明细查询
        If CheckBoxX3.Checked Then
            ' Summary mode works on date strings only and appends " 23:59:59" to the end date, so
            ' the whole last day is included. Each of the five SELECTs aggregates without GROUP
            ' BY, so each returns exactly one row even when nothing matches. In that case COUNT
            ' gives 0 and SUM gives NULL, which the loop reads as 0.
            sqlstr = "" & _
                " SELECT 0 AS MRID,'住房次数' AS Item_Name,COUNT(BListNo)AS SumCount,SUM(TJ_SumVal) AS SumValue FROM TR_RepHotelDayList WHERE " & _
                "Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo>0 And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND HotelDate<='" & _
                DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            ' The combo text "<所有>" means no filter. Any other text is trimmed, has its single
            ' quotes doubled for the SQL literal, and becomes an equality condition. The same pair
            ' of checks is repeated after every SELECT because each UNION branch needs its own
            ' WHERE.
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If

            ' Same range and filters as the first branch, narrowed by a flag column. The hourly
            ' and long-stay branches below follow the same pattern with their own flags.
            sqlstr = sqlstr & " UNION " & _
                "SELECT 1 AS MRID,'免费房数' AS Item_Name,COUNT(BListNo)AS SumCount,SUM(TJ_SumVal) AS SumValue FROM TR_RepHotelDayList WHERE " & _
                "Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo>0 And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND HotelDate<='" & _
                DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And Sited_FreeFlag=1"
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If


            sqlstr = sqlstr & " UNION " & _
                "SELECT 2 AS MRID,'钟点房数' AS Item_Name,COUNT(BListNo)AS SumCount,SUM(TJ_SumVal) AS SumValue FROM TR_RepHotelDayList WHERE " & _
                "Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo>0 And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND HotelDate<='" & _
                DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And Sited_TimeFlag=1"
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If

            sqlstr = sqlstr & " UNION " & _
                "SELECT 3 AS MRID,'长包房数' AS Item_Name,COUNT(BListNo)AS SumCount,SUM(TJ_SumVal) AS SumValue FROM TR_RepHotelDayList WHERE " & _
                "Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo>0 And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND HotelDate<='" & _
                DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59' And Sited_LongFlag=1"
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If

            ' Counts ListNo rather than BListNo and fixes SumValue at 0. This row's count is
            ' overwritten at the end of the method anyway.
            sqlstr = sqlstr & " UNION " & _
                "SELECT 4 AS MRID,'住房天数' AS Item_Name,COUNT(ListNo)AS SumCount,0 AS SumValue FROM TR_RepHotelDayList WHERE " & _
                "Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND BListNo>0 And HotelDate>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND HotelDate<='" & _
                DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If

            ' MRID runs 0 to 4 here, so rows come back in the fixed order the final fix-up relies
            ' on. It assumes the fifth row (index 4) is the stay-days row.
            sqlstr = sqlstr & " ORDER BY MRID ASC,SumValue DESC"
        Else

            '默认按“消费项目分类号”分组的消费项目
            sqlstr = "" & _
                "SELECT 1 AS MRID,b.Item_Type AS Item_Name,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM " & _
                "TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No"
            ' CheckBoxX1 picks the basis. Checked means orders in state 3 whose ReckonTime falls
            ' in the range. Unchecked means orders not in state 2 whose CheckInTime falls in the
            ' range. Both bounds use the full picker timestamps, not whole days.
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0" & _
                    " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
            ' The trailing UNION joins this type-level branch (MRID 1) to the name-level branch
            ' (MRID 2) that follows. Rows with a zero Item_Value are excluded from both.
            sqlstr = sqlstr & " GROUP BY b.Item_Type UNION"


            '下面是按具体的“消费项目名”分组的消费项目
            sqlstr = sqlstr & " SELECT 2 AS MRID,b.Item_Name,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No"
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.Item_Value<>0" & _
                   " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
            ' Same conditions as the type branch but grouped by item name, so the same consumption
            ' appears twice: once per type and once per name, in separate groups.
            sqlstr = sqlstr & " GROUP BY b.Item_Name UNION"

            '下面是四个基本特性的数据
            '开房数，免费房数，钟点房数，长包房数，住房天数
            sqlstr = sqlstr & " SELECT 0 AS MRID,'住房次数' AS Item_Name,COUNT(b.ListNo)AS SumCount,3 AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
            ' The room rows join TR_Order_Room_List instead of the consumption table. In the
            ' check-in basis they also require Room_BillState 2 or 3; in the ReckonTime basis only
            ' the order state is tested.
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                ' For room rows only, CheckBoxX2 switches the operator filter from the order's
                ' MadeMan to the room line's TradeMan. The consumption branches above always
                ' filter on MadeMan.
                If CheckBoxX2.Checked Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                Else
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                End If
            End If

            ' Constant SumValue 2 places free rooms second within MRID 0.
            sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'免费房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,2 AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_FreeFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_FreeFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If

            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                If CheckBoxX2.Checked Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                Else
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                End If
            End If

            ' Constant SumValue 1 places hourly rooms third. Their count is later scaled by
            ' m_fltTimeRoomIsDays in the loop.
            sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'钟点房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,1 AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_TimeFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_TimeFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                   " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                   DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If

            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                If CheckBoxX2.Checked Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                Else
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                End If
            End If


            ' Constant SumValue 0 places long-stay rooms fourth.
            sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'长包房数' AS Item_Name,COUNT(b.ListNo)AS SumCount,0 AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND b.Sited_LongFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
               " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND b.Sited_LongFlag=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                   " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If

            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                If CheckBoxX2.Checked Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                Else
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                End If
            End If

            '短犯床需注意：这里ROOM_BillState的值不能含0和1， 因为住房业务撤消后，此值依然不变
            sqlstr = sqlstr & " UNION SELECT 0 AS MRID,'住房天数' AS Item_Name,SUM(b.Sited_Days)AS SumCount,-1 AS SumValue FROM " & _
            "TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
            ' Unlike the other room rows, this one sums Sited_Days instead of counting lines.
            ' SumValue -1 sorts it last in MRID 0, which makes it the fifth list row in this mode
            ' too.
            If CheckBoxX1.Checked Then
                sqlstr = sqlstr & " AND a.Order_State=3 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            Else
                sqlstr = sqlstr & " AND a.Order_State<>2 And (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                    " AND a.CheckInTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.CheckInTime<='" & _
                    DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If

            If Trim(ComboBox2.Text) <> "<所有>" Then
                sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
            End If
            If Trim(ComboBox1.Text) <> "<所有>" Then
                If CheckBoxX2.Checked Then
                    sqlstr = sqlstr & " AND b.TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                Else
                    sqlstr = sqlstr & " AND a.MadeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
                End If
            End If

            ' The room-count rows all have MRID 0, and their SumValue is a constant 3, 2, 1, 0 or -1
            ' that works as a sort key, not an amount. With SumValue DESC, 住房次数 comes first, then
            ' 免费房数 and 钟点房数. That is also why MRID 0 rows show a blank value column.
            sqlstr = sqlstr & " ORDER BY MRID ASC,SumValue DESC"
        End If

        ' mds is a form-level field that is reused across refreshes. It is emptied here and again
        ' after the fill, so no rows carry over between calls.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        ' The loop below runs only when a dataset with at least one table and one row comes back.
        ' Otherwise the list stays empty and the final fix-up is skipped.
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ' i is turned into the last row index so the For loop can run 0 To i inclusive.
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    ' iC209 holds the MRID of the group being shown, starting at 0. rec2 and rst2
                    ' hold that group's running count and value for the subtotal row.
                    iC209 = 0
                    rec2 = 0 : rst2 = 0
                    For X = 0 To i
                        If IsDBNull(mds.Tables(0).Rows(X).Item("MRID")) = False Then
                            XuHao = mds.Tables(0).Rows(X).Item("MRID")
                        Else
                            XuHao = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(X).Item("Item_Name")) = False Then
                            strj = Trim(mds.Tables(0).Rows(X).Item("Item_Name"))
                        Else
                            strj = ""
                        End If
                        ' A blank or NULL item name (for example a consumption line with no type)
                        ' is shown as "其他*" so the row still has a label.
                        If strj = "" Then strj = "其他*"

                        If IsDBNull(mds.Tables(0).Rows(X).Item("SumCount")) = False Then
                            rec = mds.Tables(0).Rows(X).Item("SumCount")
                        Else
                            rec = 0
                        End If
                        ' Hourly rooms are converted into days. For example, 4 hourly rooms with
                        ' m_fltTimeRoomIsDays 0.5 give lxx 4, rec 2 and tkk 2, and the row
                        ' displays 2 instead of 4.
                        If strj = "钟点房数" Then
                            lxx += rec
                            rec = rec * main_ParamList.m_fltTimeRoomIsDays
                            tkk += rec
                        End If

                        If IsDBNull(mds.Tables(0).Rows(X).Item("SumValue")) = False Then
                            rst = mds.Tables(0).Rows(X).Item("SumValue")
                        Else
                            rst = 0
                        End If

                        ' Summary mode lists rows in query order with no grouping, separators or
                        ' subtotals. rec2 and rst2 still accumulate but are not displayed.
                        If CheckBoxX3.Checked Then
                            lvi = New ListViewItem
                            lvi.Text = Trim(strj)
                            lvi.SubItems.Add(Trim(rec.ToString))
                            ' A zero value is shown as a single space. Since the stay-days row
                            ' always carries 0, its value column is always blank.
                            If rst = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(rst.ToString))
                            End If
                            If strj = "住房次数" Then
                                lvi.BackColor = Color.WhiteSmoke
                                lvi.UseItemStyleForSubItems = True
                            End If

                            ListView2.Items.Add(lvi)
                            rec2 += rec
                            rst2 += rst
                        Else

                            ' Rows arrive sorted by MRID, so a change of XuHao marks a new group.
                            ' Same-group rows are appended and added to the running totals.
                            If XuHao = iC209 Then
                                lvi = New ListViewItem
                                lvi.Text = Trim(strj)   '消费项目名
                                If XuHao = 0 Then
                                    lvi.SubItems.Add(Trim(rec.ToString))
                                    lvi.SubItems.Add(" ")
                                Else
                                    lvi.SubItems.Add(Trim(rec.ToString))
                                    lvi.SubItems.Add(Trim(rst.ToString))
                                End If
                                ListView2.Items.Add(lvi)
                                rec2 += rec
                                rst2 += rst
                            Else
                                ' The group being closed gets a subtotal only when its MRID is
                                ' above 0. The room-count group never gets one, because its
                                ' SumValue figures are sort keys rather than amounts.
                                If iC209 > 0 Then
                                    lvi = New ListViewItem
                                    lvi.Text = "小计:"
                                    lvi.SubItems.Add(Trim(rec2.ToString))
                                    lvi.SubItems.Add(Trim(rst2.ToString))
                                    lvi.BackColor = Color.Linen
                                    lvi.UseItemStyleForSubItems = True
                                    ListView2.Items.Add(lvi)
                                End If

                                ' A blank spacer row separates groups. Its Tag "NotAll" lets other
                                ' code tell it apart from data rows.
                                lvi = New ListViewItem
                                lvi.Text = " "
                                lvi.SubItems.Add(" ")
                                lvi.SubItems.Add(" ")
                                lvi.Tag = "NotAll"
                                ListView2.Items.Add(lvi)

                                lvi = New ListViewItem
                                lvi.Text = Trim(strj)   '消费项目名
                                If XuHao = 0 Then
                                    lvi.SubItems.Add(Trim(rec.ToString))
                                    lvi.SubItems.Add(" ")
                                Else
                                    lvi.SubItems.Add(Trim(rec.ToString))
                                    lvi.SubItems.Add(Trim(rst.ToString))
                                End If
                                ListView2.Items.Add(lvi)
                                ' The totals restart from the first row of the new group rather
                                ' than from zero, because that row has already been added to the
                                ' list.
                                rec2 = rec
                                rst2 = rst
                                iC209 = XuHao
                            End If
                        End If
                    Next

                    ' Summary mode jumps past the closing subtotal straight to clearing the
                    ' dataset.
                    If CheckBoxX3.Checked = True Then GoTo L999

                    '最后一个小计
                    If iC209 > 0 Then
                        ' The loop only writes a subtotal when a group changes, so the last group
                        ' needs its own here. With rows for MRIDs 0, 1 and 2, the MRID 1 subtotal
                        ' comes from the loop and the MRID 2 subtotal from this block.
                        lvi = New ListViewItem
                        lvi.Text = "小计:"
                        lvi.SubItems.Add(Trim(rec2.ToString))
                        lvi.SubItems.Add(Trim(rst2.ToString))
                        lvi.BackColor = Color.Linen
                        lvi.UseItemStyleForSubItems = True
                        ListView2.Items.Add(lvi)
                    End If

                End If
            End If
L999:
            ' The list holds its own strings, so the dataset rows are no longer needed once the
            ' list is filled.
            mds.Clear()
        End If

        ' Recomputes stay days as row 0's count minus the raw hourly count plus the scaled hourly
        ' count. With 10 stays and the 4 hourly rooms above (lxx 4, tkk 2), the result is 10 - 4 +
        ' 2 = 8.
        If ListView2.Items.Count > 0 Then
            sumDays = main_ParamList.StringToDouble(ListView2.Items(0).SubItems(1).Text)
            sumDays = sumDays - lxx + tkk
            ' Index 4 is the stay-days row in both modes, given the five room rows sort first. A
            ' list with fewer than five rows raises here, and the handler then exits.
            ListView2.Items(4).SubItems(1).Text = Trim(sumDays.ToString)
        End If

        ' Skipped if the list shrank below the saved index, so nothing is selected in that case.
        If ListView2.Items.Count > iTag Then
            ListView2.Items(iTag).Selected = True
        End If
        Exit Sub
Err_sql:
        ' Clears the error so the caller carries on without seeing it.
        Err.Clear()
    End Sub

End Class
