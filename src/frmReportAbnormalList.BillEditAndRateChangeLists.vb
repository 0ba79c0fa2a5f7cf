' Fills two report lists on this form from database queries built out of the form's filters: the
' date pickers DateTime1 and DateTime2, the operator box ComboBox1 and the search box TextBox1.
' RefreshItemBList merges four kinds of late account edits on orders with Order_State 3 into one
' UNION query for ListView2, and RefreshItemCList lists room price changes for ListView3. Both
' follow the same path: remember the selected index, clear the list, build the query in the shared
' sqlstr, load it through GetDateSet into the shared mds, turn each row into a ListViewItem, clear
' mds and reselect the old index. Both read the chain number and minute thresholds from
' main_ParamList, so those must be set before either runs.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls


Imports System.Data.SqlClient

Imports System.Drawing.Imaging


Partial Public Class frmReportAbnormalList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds ListView2 from entries whose trade time falls in the picked range and comes more
    ''' than m_intYCTJTimeReckonModify minutes after the order's reckon time. Every UNION branch
    ''' repeats the same chain, operator and search filters, so a new filter must be added to all
    ''' four branches or it will apply to only some of the rows.
    ''' </summary>
    Private Sub RefreshItemBList()
        ' Any failure from the query or a cast jumps to the handler, which shows the error and
        ' clears it. Rows added before the failure stay in the list, and the selection is not
        ' restored.
        On Error GoTo err_RefreshList

        Dim tmpCurrIndex As Integer
        Dim oneLItem As ListViewItem
        Dim tmp_Date As Date
        Dim tmp_Count As Integer
        Dim Index_i As Integer
        Dim EachString As String

        ' Only the index is kept, not the row, so after a reload the row now at that position is
        ' selected, which may be a different entry.
        tmpCurrIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            tmpCurrIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        ' The first branch labels its rows '结账返单' and takes ReckonTime from the TR_ReckonBack_List
        ' row itself. The later branches use the order's own a.ReckonTime.
        sqlstr = "SELECT '结账返单' AS DoType,a.Order_No,b.Room_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,c.ReckonTime,"
        sqlstr = sqlstr & "c.TradeTime,c.TradeMan,c.TradeText AS Remarks FROM TR_Order_Inform a,TR_Order_Room_List b,TR_ReckonBack_List c WHERE a.Order_No=b.Order_No AND a.Chain_No='" _
         & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' The start bound keeps seconds and the end bound is sent as the last second of its
        ' minute. For example, an end of 18:30:45 becomes '18:30:59'.
        sqlstr = sqlstr & " AND a.Order_No=c.Order_No AND a.Order_State=3 AND c.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
               "' AND c.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59'"

        ' DATEDIFF in SQL Server counts minute boundaries crossed, and the test is strict. With a
        ' threshold of 30 and a reckon time of 10:00, a trade at 10:31 is listed and one at 10:30
        ' is not.
        sqlstr = sqlstr & " AND DATEDIFF(Minute,c.ReckonTime,c.TradeTime)>" & Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString)

        ' '<所有>' is the combo entry that turns off the operator filter. Any other text must match
        ' TradeMan exactly after trimming.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeMan='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        ' Single quotes are doubled so that a name such as O'Neil stays inside the SQL literal.
        ' Order and room numbers must match exactly, while the guest name and remarks match on any
        ' substring.
        EachString = Trim(TextBox1.Text).Replace("'", "''")
        If EachString.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & EachString & "' OR b.Room_No='" & EachString & "' OR b.Man_Name LIKE '%" & EachString & "%' OR c.TradeText LIKE '%" & EachString & "%')"
        End If

        ' The UNION needs every branch to return the same columns in the same order. The alias AS
        ' DoType in the first branch names the column for the whole result.
        sqlstr = sqlstr & " UNION SELECT '账目删除' AS DoType,a.Order_No,b.Room_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,a.ReckonTime,"
        sqlstr = sqlstr & "c.TradeTime,c.TradeMan,c.Remarks FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Strike_List c WHERE a.Order_No=b.Order_No And a.Order_No=c.Order_No AND a.Chain_No='" _
         & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' Unlike the first branch, this start bound is cut to the minute. A start of 08:15:30 is
        ' sent as '08:15', so trades from 08:15:00 onward are included.
        sqlstr = sqlstr & " AND c.DelFlag=" & CStr(0) & " AND a.Order_State=3 AND c.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
               "' AND c.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59' AND DATEDIFF(Minute,a.ReckonTime,c.TradeTime)>" & Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString)

        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeMan='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        EachString = Trim(TextBox1.Text).Replace("'", "''")
        If EachString.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & EachString & "' OR b.Room_No='" & EachString & "' OR b.Man_Name LIKE '%" & EachString & "%' OR c.Remarks LIKE '%" & EachString & "%')"
        End If

        ' This branch reads the same TR_Strike_List table as the one above and differs only in the
        ' DelFlag value: rows with 0 are labelled '账目删除' and rows with 1 are labelled '冲账'.
        sqlstr = sqlstr & " UNION SELECT '冲账' AS DoType,a.Order_No,b.Room_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,a.ReckonTime,"
        sqlstr = sqlstr & "c.TradeTime,c.TradeMan,c.Remarks FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Strike_List c WHERE a.Order_No=b.Order_No And a.Order_No=c.Order_No AND a.Chain_No='" _
         & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        sqlstr = sqlstr & " AND c.DelFlag=" & CStr(1) & " And a.Order_State=3 And c.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
               "' And c.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59' And DATEDIFF(Minute,a.ReckonTime,c.TradeTime)>" & Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString)

        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeMan='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        EachString = Trim(TextBox1.Text).Replace("'", "''")
        If EachString.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & EachString & "' OR b.Room_No='" & EachString & "' OR b.Man_Name LIKE '%" & EachString & "%' OR c.Remarks LIKE '%" & EachString & "%')"
        End If

        ' TradeUser is aliased to TradeMan so that this table lines up with the TradeMan column of
        ' the other branches. The operator filter below must therefore test c.TradeUser, because
        ' the alias cannot be used in WHERE.
        sqlstr = sqlstr & " UNION SELECT '结账补单' AS DoType,a.Order_No,b.Room_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,a.ReckonTime,"
        sqlstr = sqlstr & "c.TradeTime,c.TradeUser AS TradeMan,c.Remarks FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Consume_List c WHERE a.Order_No=b.Order_No And a.Order_No=c.Order_No AND a.Chain_No='" _
             & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' DATEPART(Hour) <> 23 drops every consume entry timed from 23:00:00 to 23:59:59, even
        ' when it falls inside the picked range.
        sqlstr = sqlstr & " AND a.Order_State=3 And DATEPART(Hour,c.TradeTime)<>23 And c.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
               "' And c.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59'"

        sqlstr = sqlstr & " AND DATEDIFF(Minute,a.ReckonTime,c.TradeTime)>" & Trim(main_ParamList.m_intYCTJTimeReckonModify.ToString)
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeUser='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        EachString = Trim(TextBox1.Text).Replace("'", "''")
        If EachString.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & EachString & "' OR b.Room_No='" & EachString & "' OR b.Man_Name LIKE '%" & EachString & "%' OR c.Remarks LIKE '%" & EachString & "%')"
        End If
        ' A single ORDER BY at the end sorts the whole union by trade time. Because this is UNION
        ' and not UNION ALL, rows that are identical in every selected column, including DoType,
        ' appear only once.
        sqlstr = sqlstr & " Order By TradeTime ASC"

        ' mds and sqlstr are not declared here and RefreshItemCList uses them too, so each refresh
        ' replaces what the other left behind.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                tmp_Count = mds.Tables(0).Rows.Count
                If tmp_Count > 0 Then
                    tmp_Count = tmp_Count - 1
                    ' tmp_Count was reduced by one, so the loop runs from 0 to Rows.Count - 1. The
                    ' order of the SubItems.Add calls below sets the column position of each value
                    ' in ListView2.
                    For Index_i = 0 To tmp_Count
                        oneLItem = New ListViewItem
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Order_No"))) Then
                            oneLItem.Text = Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Order_No")))
                        Else
                            ' A single space stands in for NULL here and in every column below, so
                            ' no cell is ever empty.
                            oneLItem.Text = " "
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Room_No"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Room_No"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Custom_Type"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Custom_Type"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Man_Name"))) Then
                            EachString = Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Man_Name")))
                            ' The trimmed name goes through main_ParamList.CreateGuestInformPSW
                            ' with a first argument of 0, and the list shows only that method's
                            ' result, not the raw stored name.
                            EachString = main_ParamList.CreateGuestInformPSW(0, EachString)
                            oneLItem.SubItems.Add(EachString)
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("SelectRoomTime"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("SelectRoomTime"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Cancel_Date"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("Cancel_Date"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        ' The rent type starts as '日租' and each flag is tested only when it is not
                        ' NULL and greater than zero.
                        EachString = "日租"
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Sited_TimeFlag"))) Then
                            If mds.Tables(0).Rows(Index_i).Item("Sited_TimeFlag") > 0 Then
                                EachString = "钟点"
                            End If
                        End If
                        ' The free flag is tested after the hourly flag, so it wins. A row with
                        ' Sited_TimeFlag 1 and Sited_FreeFlag 1 shows '免费'.
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Sited_FreeFlag"))) Then
                            If mds.Tables(0).Rows(Index_i).Item("Sited_FreeFlag") > 0 Then
                                EachString = "免费"
                            End If
                        End If
                        oneLItem.SubItems.Add(EachString)


                        ' Every date is shown only to the minute, so two trades at 10:05:10 and
                        ' 10:05:50 look the same here even though the ORDER BY kept them in order.
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("ReckonTime"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("ReckonTime"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("TradeTime"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("TradeTime"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("TradeMan"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("TradeMan"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        ' DoType holds the branch label from the query, which tells the user which
                        ' of the four sources produced the row.
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("DoType"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("DoType"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Remarks"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Remarks"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(oneLItem)
                    Next Index_i
                End If
            End If
            ' The rows are already copied into the list, so the dataset is emptied to avoid
            ' holding them a second time.
            mds.Clear()
        End If
        ' A list that shrank below the old index keeps nothing selected. For example, with index 5
        ' remembered and only 3 rows loaded, no row is selected. The default of 0 selects the
        ' first row whenever any row loaded.
        If ListView2.Items.Count > tmpCurrIndex Then
            ListView2.Items(tmpCurrIndex).Selected = True
        End If
        Exit Sub
err_RefreshList:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView3 with room price changes made within the picked range, using the same
    ''' load, fill and reselect steps as RefreshItemBList but a single query.
    ''' </summary>
    Private Sub RefreshItemCList()
        ' As in RefreshItemBList, any error shows a message box and leaves whatever rows were
        ' added before it in the list.
        On Error GoTo err_RefreshList

        Dim tmpCurrIndex As Integer
        Dim oneLItem As ListViewItem
        Dim tmp_Date As Date
        Dim tmp_Double As Double
        Dim tmp_Count As Integer
        Dim Index_i As Integer
        Dim EachString As String

        tmpCurrIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            tmpCurrIndex = ListView3.SelectedItems(0).Index
        End If
        ListView3.Items.Clear()

        sqlstr = "SELECT a.Order_No,b.Room_No,a.Custom_Type,b.Man_Name,b.SelectRoomTime,b.Cancel_Date,b.Sited_TimeFlag,b.Sited_FreeFlag,c.TradeMan,c.TradeTime,c.Old_Price,c.New_Price,c.Remarks,"
        ' b.ListNo = c.BListNo ties each price row to one room line of the order, so an order with
        ' several rooms shows each change against its own room.
        sqlstr = sqlstr & "c.LongTime FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomPrice_List c WHERE a.Order_No = b.Order_No AND a.Order_No = c.Order_No AND b.ListNo = c.BListNo"

        ' Only price changes whose MinuteSum is strictly above m_intYCTJTimeCheckInSetPrice are
        ' listed. With a threshold of 60, a MinuteSum of 60 is left out and 61 is kept.
        sqlstr = sqlstr & " AND c.MinuteSum > " & Trim(main_ParamList.m_intYCTJTimeCheckInSetPrice.ToString) & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Order states 0, 1 and 3 are accepted. Both bounds are sent with seconds, so this list
        ' does not stretch the end bound to :59 the way RefreshItemBList does.
        sqlstr = sqlstr & " AND (a.Order_State=1 OR a.Order_State=3 OR a.Order_State=0) AND c.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & _
                "' AND c.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND c.TradeMan='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If

        EachString = Trim(TextBox1.Text).Replace("'", "''")
        If EachString.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & EachString & "' OR b.Room_No='" & EachString & "' OR b.Man_Name LIKE '%" & EachString & "%' OR c.Remarks LIKE '%" & EachString & "%')"
        End If
        ' Sorting by order and then room keeps every change for one room together, in time order.
        sqlstr = sqlstr & " ORDER BY a.Order_No,b.Room_No,c.TradeTime ASC"

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                tmp_Count = mds.Tables(0).Rows.Count
                If tmp_Count > 0 Then
                    tmp_Count = tmp_Count - 1
                    For Index_i = 0 To tmp_Count
                        oneLItem = New ListViewItem
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Order_No"))) Then
                            oneLItem.Text = Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Order_No")))
                        Else
                            oneLItem.Text = " "
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Room_No"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Room_No"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Custom_Type"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Custom_Type"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Man_Name"))) Then
                            EachString = Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Man_Name")))
                            EachString = main_ParamList.CreateGuestInformPSW(0, EachString)
                            oneLItem.SubItems.Add(EachString)
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("SelectRoomTime"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("SelectRoomTime"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Cancel_Date"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("Cancel_Date"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        EachString = "日租"
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Sited_TimeFlag"))) Then
                            If mds.Tables(0).Rows(Index_i).Item("Sited_TimeFlag") > 0 Then
                                EachString = "钟点"
                            End If
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Sited_FreeFlag"))) Then
                            If mds.Tables(0).Rows(Index_i).Item("Sited_FreeFlag") > 0 Then
                                EachString = "免费"
                            End If
                        End If
                        oneLItem.SubItems.Add(EachString)


                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("TradeTime"))) Then
                            tmp_Date = CDate(mds.Tables(0).Rows(Index_i).Item("TradeTime"))
                            oneLItem.SubItems.Add(Trim(tmp_Date.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("TradeMan"))) Then
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("TradeMan"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If

                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Old_Price"))) Then
                            ' Prices are converted to Double and shown with default formatting, so
                            ' 128.5 shows as "128.5" and 100 shows as "100", with no fixed number
                            ' of decimals.
                            tmp_Double = CDbl(mds.Tables(0).Rows(Index_i).Item("Old_Price"))
                            oneLItem.SubItems.Add(Trim(tmp_Double.ToString))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("New_Price"))) Then
                            tmp_Double = CDbl(mds.Tables(0).Rows(Index_i).Item("New_Price"))
                            oneLItem.SubItems.Add(Trim(tmp_Double.ToString))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("LongTime"))) Then
                            ' LongTime is shown as the raw value converted by CStr, with no
                            ' formatting of its own.
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("LongTime"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(Index_i).Item("Remarks"))) Then
                            ' Remarks is added last, after LongTime, even though the query selects
                            ' it first. The column order follows these Add calls, not the SELECT
                            ' list.
                            oneLItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(Index_i).Item("Remarks"))))
                        Else
                            oneLItem.SubItems.Add(" ")
                        End If
                        ListView3.Items.Add(oneLItem)
                    Next Index_i
                End If
            End If
            mds.Clear()
        End If
        ' The selection is restored by position, with the same rule as ListView2: if fewer rows
        ' came back than the old index, nothing is selected.
        If ListView3.Items.Count > tmpCurrIndex Then
            ListView3.Items(tmpCurrIndex).Selected = True
        End If
        Exit Sub
err_RefreshList:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
