''' <summary>
''' Shows the monthly plan list for the current chain and lets a row be edited. On load the date
''' picker is set to the first day of next month, and each refresh reads that month's rows from
''' TR_RepHotelPlan, first running TR_HotelReportPlanLoad if the month has no rows. For months after
''' January it repeats the same count-then-load step for January of that year and copies each
''' nonzero YearVal into the fourth column of the row with the same item name. The edit button, a
''' double-click or Enter opens frmReportPlanSetEdit, and the list reloads only when that dialog
''' sets its update flag. Every query reuses the shared sqlstr and mds.
''' </summary>
Public Class frmReportPlanSet
    Public m_blnUpdateFlag As Boolean
    ''为了使Form.KeyPreview设置为True.这里Form的KeyPreview属性要设置为True
    ''ESC,F1
    Private Sub frmReportPlanSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0

        ' Esc closes the form through Button3 and F1 reloads the list through Button1; the form
        ' only sees these keys before the focused control when KeyPreview is on.
        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmReportPlanSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False

        ' Keeps the "yyyy-MM" part of today, appends "-01" and adds one month. Any day in March
        ' gives April 1st, and any day in December gives January 1st of the next year.
        DateTime1.Value = main_ParamList.StringToDate(Mid(Now.ToString("yyyy-MM-dd"), 1, 7) & "-01").AddMonths(1)

        RefreshItemList()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        ' RefreshItemList reports its own errors in a message box, so this handler only clears
        ' errors raised around the call.
        RefreshItemList()
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub RefreshItemList()
        Dim I As Integer
        Dim l_ListItem As System.Windows.Forms.ListViewItem
        Dim l_strItemMonthDate As String    '月份
        Dim l_strItemYearDate As String
        Dim l_strItemName As String     '项目名称
        Dim l_fltItemMonthVal As Double '本月计划
        Dim l_fltItemYearVal As Double  '本年计划
        Dim l_datItemDate As Date
        Dim l_intItemIndex As Integer
        Dim l_intRecCount As Integer
        Dim l_intItemCount As Integer
        On Error GoTo L0

        l_intItemIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            l_intItemIndex = ListView1.SelectedItems(0).Index
        End If
        ' The list is emptied before any query runs, so if a later step fails the list stays
        ' partly filled.
        ListView1.Items.Clear()

        ' Every month is keyed by the first day of the picker's month. A picker on any April date
        ' gives "yyyy-04-01".
        l_strItemMonthDate = DateTime1.Value.ToString("yyyy-MM") + "-01"

        l_intRecCount = 0
        ' The chain number is trimmed and its single quotes are doubled before it is placed inside
        ' the SQL string literal.
        sqlstr = "SELECT COUNT(ListNo)AS ItemCount FROM TR_RepHotelPlan WHERE " _
        & "Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
        & "' And HotelMonth='" & l_strItemMonthDate & "'"

        ' The shared dataset is cleared before its reference is replaced by the next query's
        ' result.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) Then
                        l_intRecCount = CInt(mds.Tables(0).Rows(0).Item("ItemCount"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' The count stays 0 when the query returns nothing or a null. In that case the stored
        ' procedure is run for this chain and month before the rows are selected, so the select
        ' below reads whatever the procedure stored.
        If l_intRecCount < 1 Then
            sqlstr = "EXECUTE TR_HotelReportPlanLoad '" _
            & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
            & "','" & l_strItemMonthDate & "'"
            RunCommSql(sqlstr, True, False, False)
        End If

        sqlstr = "SELECT ListNo,HotelMonth,ItemName,MonthVal,YearVal FROM TR_RepHotelPlan WHERE " _
        & "Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
        & "' And HotelMonth='" & l_strItemMonthDate & "'"

        ' Sorting by OrderID keeps the row order the same on every refresh.
        sqlstr = sqlstr + " ORDER BY OrderID ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    l_intItemCount = mds.Tables(0).Rows.Count
                    For I = 0 To l_intItemCount - 1
                        ' Each row gets four columns: month text, item name, month value, and a
                        ' blank fourth column that DisplayYearVal may fill later. YearVal is
                        ' selected but not shown at this point.
                        l_ListItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("HotelMonth")) Then
                            l_datItemDate = CDate(mds.Tables(0).Rows(I).Item("HotelMonth"))
                            l_ListItem.Text = l_datItemDate.ToString("yyyy-MM")
                        Else
                            l_ListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ItemName")) Then
                            l_ListItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(I).Item("ItemName"))))
                        Else
                            l_ListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("MonthVal")) Then
                            l_fltItemMonthVal = CDbl(mds.Tables(0).Rows(I).Item("MonthVal"))
                        Else
                            l_fltItemMonthVal = 0
                        End If
                        ' A null and a zero month value both show as a blank cell.
                        If l_fltItemMonthVal = 0 Then
                            l_ListItem.SubItems.Add(" ")
                        Else
                            l_ListItem.SubItems.Add(Trim(l_fltItemMonthVal.ToString))
                        End If
                        l_ListItem.SubItems.Add(" ")
                        ListView1.Items.Add(l_ListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        If DateTime1.Value.Month > 1 Then    '1月没有本年完成数
            ' Year totals are read from the rows keyed to January 1st of the picker's year. A
            ' picker in April reads the "yyyy-01-01" rows, and they are created through the same
            ' procedure if none exist.
            l_strItemYearDate = DateTime1.Value.ToString("yyyy") + "-01-01"
            l_intRecCount = 0
            sqlstr = "SELECT COUNT(ListNo)AS ItemCount FROM TR_RepHotelPlan WHERE " _
            & "Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
            & "' And HotelMonth='" & l_strItemYearDate & "'"

            If Not mds Is Nothing Then
                mds.Clear()
            End If

            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ItemCount")) Then
                            l_intRecCount = CInt(mds.Tables(0).Rows(0).Item("ItemCount"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If l_intRecCount < 1 Then
                sqlstr = "EXECUTE TR_HotelReportPlanLoad '" _
                & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
                & "','" & l_strItemYearDate & "'"
                RunCommSql(sqlstr, True, False, False)
            End If
            sqlstr = "SELECT ItemName,YearVal FROM TR_RepHotelPlan WHERE " _
            & "Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
            & "' And HotelMonth='" & l_strItemYearDate & "'"

            sqlstr = sqlstr + " ORDER BY OrderID ASC"
            ' The second query's rows are matched to the list by item name, not by position. Items
            ' missing from the month list are therefore dropped.
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        l_intItemCount = mds.Tables(0).Rows.Count
                        For I = 0 To l_intItemCount - 1
                            If Not IsDBNull(mds.Tables(0).Rows(I).Item("ItemName")) Then
                                l_strItemName = Trim(CStr(mds.Tables(0).Rows(I).Item("ItemName")))
                            Else
                                l_strItemName = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(I).Item("YearVal")) Then
                                l_fltItemYearVal = CDbl(mds.Tables(0).Rows(I).Item("YearVal"))
                            Else
                                l_fltItemYearVal = 0
                            End If
                            ' Zero and null year values leave the fourth column blank.
                            If Not l_fltItemYearVal = 0 Then
                                DisplayYearVal(l_strItemName, l_fltItemYearVal)
                            End If

                        Next
                    End If
                End If
                mds.Clear()
            End If
        End If

        Exit Sub
L0:
        ' Any failure stops the refresh at that point and shows the error text. Rows already added
        ' stay in the list.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    '显示本年完成
    Private Sub DisplayYearVal(ByVal p_strItemName As String, ByVal p_fltItemVal As Double)
        Dim I As Integer

        Dim l_intRecCount As Integer
        On Error GoTo L0

        l_intRecCount = ListView1.Items.Count
        If l_intRecCount > 0 Then
            ' Searches the list for the first row whose trimmed item name equals the given name
            ' and writes the value only there. If no row matches, nothing changes.
            For I = 0 To l_intRecCount - 1
                If Trim(ListView1.Items(I).SubItems(1).Text) = p_strItemName Then
                    ListView1.Items(I).SubItems(3).Text = Trim(p_fltItemVal.ToString)

                    Exit For
                End If
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim l_Formview As frmReportPlanSetEdit
        On Error GoTo L0
        ' Does nothing unless a row is selected, so pressing the button on an empty list or with
        ' no selection is harmless.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                l_Formview = New frmReportPlanSetEdit
                l_Formview.m_strMontyDay = Trim(ListView1.SelectedItems(0).Text)
                l_Formview.m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                ' Blank month and year cells are turned into numbers with StringToDouble before
                ' they are passed to the edit dialog.
                l_Formview.m_fltMonthVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
                l_Formview.m_fltYearVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(3).Text)
                l_Formview.ShowDialog()
                ' The list is reloaded only when the dialog reports a change. The dialog is
                ' disposed after it closes, whether or not anything changed.
                If l_Formview.m_blnUpdateFlag Then
                    RefreshItemList()
                End If
                l_Formview.Dispose()
                l_Formview = Nothing

            End If

        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row opens the same editor as the edit button.
        ButtonX1_Click(sender, e)
    End Sub
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        On Error GoTo L0
        ' Enter on the list opens the editor for the selected row. Errors raised along the way are
        ' cleared silently.
        If e.KeyCode = Keys.Enter Then
            ButtonX1_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
