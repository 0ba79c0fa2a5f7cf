''' <summary>
''' Shows a per-room-type summary of stays, income and customer-source counts for a date range, read
''' from one SQL query and written into ListView1. On load the form sets a default range starting at
''' the night-check time of the server's date, fills the two filter combo boxes, and then builds the
''' list. RefreshRoomChangeList turns the combo and checkbox choices into a WHERE fragment and runs
''' one UNION query that sums four slices per room type. It then adds a totals row and, in a second
''' pass, rewrites placeholder columns with percentages. It shares sqlstr and mds with other code,
''' so each step clears mds before reusing it.
''' </summary>
Public Class frmReportSiteRoomSum
    ''' <summary>
    ''' Server time read once in Load; only its date part is used, to anchor the default range.
    ''' </summary>
    Dim m_datServerTime As Date

    ''' <summary>
    ''' Any error here is swallowed, so a failed server call leaves the pickers at their designer
    ''' values and the list empty.
    ''' </summary>
    Private Sub frmReportSiteRoomSum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Dim s_Date As Date

        m_datServerTime = GetServerDate()
        ' The date of the server time is joined with the time of day of the night-check setting.
        ' For example, server time 2024-05-03 14:20 and night-check time 06:00:00 give a start of
        ' 2024-05-03 06:00:00.
        s_Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        Me.DateTime1.Value = s_Date
        ' 23.9999 hours is 23 h 59 m 59.64 s, so a start of 06:00:00 gives an end just under
        ' 06:00:00 on the next day. The range covers one business day without reaching the next
        ' start.
        Me.DateTime2.Value = s_Date.AddHours(23.9999)

        ' Sorting by header click is enabled only when ReadReportConfigSub reports success for
        ' this list.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' This must run before the refresh. The refresh compares the combo text with "<所有>", and
        ' empty combos would instead filter on Custom_Type=''.
        Call InitBasicItem()
        Call RefreshRoomChangeList()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Sorting is handed to ListViewSetOrder with the clicked column index. Errors are discarded.
    ''' </summary>
    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client width and lets the list fill GroupBox2, leaving 4
    ''' and 10 pixels of margin.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler

        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmReportSiteRoomSum_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" plus the customer-source names from TR_Basic_Item, and
    ''' ComboBox2 with "&lt;所有&gt;" plus four fixed stay kinds. RefreshRoomChangeList matches those
    ''' four texts exactly.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim intCount As Integer

        With Me.ComboBox1
            .Items.Add("<所有>")
        End With

        With Me.ComboBox2
            .Items.Add("<所有>")
            .Items.Add("日租房")
            .Items.Add("钟点房")
            .Items.Add("免费房")
            .Items.Add("长包房")
        End With

        ' Rows with an empty Chain_No are included with the current chain's rows, so shared
        ' entries appear alongside chain-specific ones.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is shared, so earlier contents are cleared before it is replaced.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For i = 0 To intCount - 1
                        ' NULL names are skipped rather than added as blank entries.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Setting Text selects the "<所有>" entry, which means no filter in the refresh.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole list and keeps the selected row position. Income and count columns come
    ''' from the query, and ratio columns are filled afterwards from the list's own text. The
    ''' waiting indicator is hidden on both success and error.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo ErrorHandler
        Dim i As Integer
        Dim intCount As Integer

        Dim lngSelectIndex As Integer
        Dim itmX As ListViewItem

        ' The selected index is kept before clearing. When nothing was selected, index 0 is
        ' restored, so the first row ends up selected whenever the list has rows.
        lngSelectIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngSelectIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If
        Me.ListView1.Items.Clear()

        ' The indicator is hidden again at the end, or in the error handler.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        Dim t_lng As Long '合计数
        t_lng = 0

        Dim dblSumCount As Double
        Dim dblSumBarCount As Double
        Dim dblOtherCount As Double

        Dim dblRoomTotalRate_Sum As Double  '房费收入汇总
        Dim dblBarTotalRate_Sum As Double  '房吧收入汇总
        Dim dblAllTotalRate_Sum As Double  '收入合计汇总

        Dim lngVIPTotal_Sum As Long  '会员次数
        Dim lngXYTotal_Sum As Long  '协议次数
        Dim lngOtherTotal_Sum As Long  '其他次数

        Dim strRoomWhere As String
        Dim strDateType As String

        lngVIPTotal_Sum = 0
        lngXYTotal_Sum = 0
        lngOtherTotal_Sum = 0

        strRoomWhere = ""

        ' Single quotes in the chosen name are doubled, so O'Neil becomes O''Neil inside the SQL
        ' literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            strRoomWhere = " Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        strDateType = ""
        ' The case texts must match the ComboBox2 entries added in InitBasicItem. "<所有>" or any
        ' other text matches no case and adds no flag condition.
        Select Case Trim(Me.ComboBox2.Text)
            Case "日租房"
                ' Day-rent stays are those with neither the hourly, the free nor the long-stay flag.
                strDateType = "(Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND ISNULL(Sited_LongFlag,0)=0)"
            Case "钟点房"
                strDateType = "Sited_TimeFlag=1"
            Case "免费房"
                strDateType = "Sited_FreeFlag=1"
            Case "长包房"
                strDateType = "Sited_LongFlag=1"
        End Select
        ' When there is no customer filter, only a leading space is added. For example, choosing
        ' just the hourly kind gives " Sited_TimeFlag=1".
        If strDateType.Length > 0 Then
            If strRoomWhere.Length > 0 Then
                strRoomWhere = strRoomWhere & " AND " & strDateType
            Else
                strRoomWhere = strRoomWhere & " " & strDateType
            End If
        End If

        ' strDateType is reused here as a date string: the end date's day joined with the
        ' m_datHalfDayNoAddTime2 time of day. Only the unchecked branch passes it on.
        strDateType = Me.DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datHalfDayNoAddTime2.ToString("HH:mm:ss")

        ' The checked branch reads TR_RoomCountSumReckon with three arguments. The other branch
        ' reads TR_RoomCountSum with the extra date string. Both build the same shape of outer
        ' query.
        If Me.CheckBoxX1.Checked Then
            sqlstr = "SELECT Room_Type,SUM(SumRoomVal)AS SumRVal,SUM(SumRoomBarVal)AS SumRBarVal,SUM(SumAllVal)AS SumAllVal,SUM(SSCount)AS SAllCount,SUM(XYCount)AS SumXYCount,SUM(VipCount)AS SumVipCount,SUM(OtherCount)AS SumOtherCount"
            ' The first inner select carries the income sums and the total stay count, with zeros
            ' in the three source-count columns. Each later select fills exactly one other column,
            ' so the outer SUM merges them into one row per room type.
            sqlstr = sqlstr & " FROM (SELECT Room_Type,SUM(RoomScoreSum)AS SumRoomVal,SUM(RoomBarSum)AS SumRoomBarVal,SUM(AllScoreSum)AS SumAllVal,SUM(SitedCount)AS SSCount,0 AS XYCount,0 AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSumReckon('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "')"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " WHERE " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            ' Agreement stays are rows with a non-empty Custom_No. The filter fragment is appended
            ' with AND because this select already has a WHERE.
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,SUM(SitedCount) AS XYCount,0 AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSumReckon('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') WHERE Custom_No<>''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            ' Member stays are rows with a non-empty Vip_SubNo. A row with both Custom_No and
            ' Vip_SubNo set is counted in both this column and the agreement column.
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,0 AS XYCount,SUM(SitedCount) AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSumReckon('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') WHERE Vip_SubNo<>''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            ' Other stays are rows where both columns are empty strings. Rows where either column
            ' is NULL meet none of the three conditions and are counted only in the stay total.
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,0 AS XYCount,0 AS VipCount,SUM(SitedCount) AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSumReckon('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') WHERE Custom_No='' AND Vip_SubNo=''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & "  GROUP BY Room_Type) t GROUP BY t.Room_Type"
            Else
                sqlstr = sqlstr & "  GROUP BY Room_Type) t GROUP BY t.Room_Type"
            End If
        Else
            ' This branch has the same structure as the checked branch. It differs only in the
            ' function and its fourth argument.
            sqlstr = "SELECT Room_Type,SUM(SumRoomVal)AS SumRVal,SUM(SumRoomBarVal)AS SumRBarVal,SUM(SumAllVal)AS SumAllVal,SUM(SSCount)AS SAllCount,SUM(XYCount)AS SumXYCount,SUM(VipCount)AS SumVipCount,SUM(OtherCount)AS SumOtherCount"
            sqlstr = sqlstr & " FROM (SELECT Room_Type,SUM(RoomScoreSum)AS SumRoomVal,SUM(RoomBarSum)AS SumRoomBarVal,SUM(AllScoreSum)AS SumAllVal,SUM(SitedCount)AS SSCount,0 AS XYCount,0 AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSum('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strDateType & "')"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " WHERE " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,SUM(SitedCount) AS XYCount,0 AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSum('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strDateType & "') WHERE Custom_No<>''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,0 AS XYCount,SUM(SitedCount) AS VipCount,0 AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSum('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strDateType & "') WHERE Vip_SubNo<>''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & " GROUP BY Room_Type"
            Else
                sqlstr = sqlstr & " GROUP BY Room_Type"
            End If
            sqlstr = sqlstr & " UNION SELECT Room_Type,0 AS SumRoomVal,0 AS SumRoomBarVal,0 AS SumAllVal,0 AS SSCount,0 AS XYCount,0 AS VipCount,SUM(SitedCount) AS OtherCount"
            sqlstr = sqlstr & " FROM dbo.TR_RoomCountSum('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strDateType & "') WHERE Custom_No='' AND Vip_SubNo=''"
            If strRoomWhere.Length > 0 Then
                sqlstr = sqlstr & " AND " & strRoomWhere & "  GROUP BY Room_Type) t GROUP BY t.Room_Type"
            Else
                sqlstr = sqlstr & "  GROUP BY Room_Type) t GROUP BY t.Room_Type"
            End If
        End If
        ' The ORDER BY applies to the outer grouped query, so room types are listed
        ' alphabetically.
        sqlstr = sqlstr & " Order By t.Room_Type ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' intCount becomes the last row index, so the loop covers rows 0 through
                    ' Rows.Count - 1.
                    intCount = intCount - 1
                    For i = 0 To intCount
                        itmX = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) Then
                            itmX.Text = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                        Else
                            itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SAllCount")) Then
                            ' t_lng collects the stay total used as the denominator for every
                            ' ratio below.
                            t_lng = t_lng + mds.Tables(0).Rows(i).Item("SAllCount")
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SAllCount").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' Column 2 is a placeholder that the ratio pass overwrites with this row's
                        ' share of all stays.
                        itmX.SubItems.Add(" ")

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRVal")) Then
                            dblSumCount = mds.Tables(0).Rows(i).Item("SumRVal")
                            itmX.SubItems.Add(Trim(dblSumCount.ToString))
                            dblRoomTotalRate_Sum = dblRoomTotalRate_Sum + dblSumCount  '房费收入汇总
                        Else
                            ' A NULL room income is treated as 0. This lets the other-income
                            ' difference below still be computed.
                            dblSumCount = 0
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumRBarVal")) Then
                            dblSumBarCount = mds.Tables(0).Rows(i).Item("SumRBarVal")
                            itmX.SubItems.Add(Trim(dblSumBarCount.ToString))
                            dblBarTotalRate_Sum = dblBarTotalRate_Sum + dblSumBarCount  '房吧收入汇总
                        Else
                            dblSumBarCount = 0
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumAllVal")) Then
                            dblOtherCount = mds.Tables(0).Rows(i).Item("SumAllVal")
                            dblAllTotalRate_Sum = dblAllTotalRate_Sum + dblOtherCount  '收入合计汇总
                        Else
                            ' A NULL total also counts as 0. For example, a room income of 400 and
                            ' a NULL total give an other income of -400.
                            dblOtherCount = 0
                        End If

                        ' Other income is derived as total minus room fee minus bar. For example,
                        ' 500 - 400 - 30 = 70. It is shown blank when the result is 0 and is
                        ' rounded to 2 decimals, as the total row rounds the same difference.
                        dblSumCount = Math.Round(dblOtherCount - dblSumCount - dblSumBarCount, 2)

                        If dblSumCount = 0 Then
                            itmX.SubItems.Add(" ")
                        Else
                            itmX.SubItems.Add(Trim(dblSumCount.ToString))
                        End If

                        ' The total income column shows blank for 0, including when the database
                        ' value was NULL.
                        If dblOtherCount = 0 Then
                            itmX.SubItems.Add(" ")
                        Else
                            itmX.SubItems.Add(Trim(dblOtherCount.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumVipCount")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SumVipCount").ToString))
                            lngVIPTotal_Sum = lngVIPTotal_Sum + mds.Tables(0).Rows(i).Item("SumVipCount")
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' Columns 8 and 9 are placeholders for the member ratios, and columns 11
                        ' and 12 below are for the agreement ratios.
                        itmX.SubItems.Add(" ")
                        itmX.SubItems.Add(" ")

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumXYCount")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SumXYCount").ToString))
                            lngXYTotal_Sum = lngXYTotal_Sum + mds.Tables(0).Rows(i).Item("SumXYCount")
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        itmX.SubItems.Add(" ")
                        itmX.SubItems.Add(" ")

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumOtherCount")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SumOtherCount").ToString))
                            lngOtherTotal_Sum = lngOtherTotal_Sum + mds.Tables(0).Rows(i).Item("SumOtherCount")
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        itmX.SubItems.Add(" ")
                        itmX.SubItems.Add(" ")

                        ' Income columns 3-6 and the member and agreement groups get separate
                        ' background colours. The other-count group, columns 13-15, keeps the
                        ' default colour.
                        itmX.SubItems(3).BackColor = Color.Linen
                        itmX.SubItems(4).BackColor = Color.Linen
                        itmX.SubItems(5).BackColor = Color.Linen
                        itmX.SubItems(6).BackColor = Color.Linen

                        itmX.SubItems(7).BackColor = Color.Cyan
                        itmX.SubItems(8).BackColor = Color.Cyan
                        itmX.SubItems(9).BackColor = Color.Cyan

                        itmX.SubItems(10).BackColor = Color.Beige
                        itmX.SubItems(11).BackColor = Color.Beige
                        itmX.SubItems(12).BackColor = Color.Beige

                        ' Without this, ListView ignores the per-subitem BackColor values set
                        ' above.
                        itmX.UseItemStyleForSubItems = False

                        Me.ListView1.Items.Add(itmX)
                    Next
                    '添加合计行
                    itmX = New ListViewItem
                    ' A totals row is added only when the query returned rows, so the list holds
                    ' either no items or at least two.
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(Trim(t_lng.ToString))

                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(dblRoomTotalRate_Sum.ToString))
                    itmX.SubItems.Add(Trim(dblBarTotalRate_Sum.ToString))
                    ' Other income in the totals row uses the same difference and rounding as the
                    ' data rows. Here a 0 result is shown as 0, not blank.
                    itmX.SubItems.Add(Trim(Math.Round(dblAllTotalRate_Sum - dblRoomTotalRate_Sum - dblBarTotalRate_Sum, 2).ToString))
                    itmX.SubItems.Add(Trim(dblAllTotalRate_Sum.ToString))
                    itmX.SubItems.Add(Trim(lngVIPTotal_Sum.ToString))
                    itmX.SubItems.Add(" ")

                    itmX.SubItems.Add(" ")

                    itmX.SubItems.Add(Trim(lngXYTotal_Sum.ToString))

                    itmX.SubItems.Add(" ")

                    itmX.SubItems.Add(" ")

                    itmX.SubItems.Add(Trim(lngOtherTotal_Sum.ToString))

                    itmX.SubItems.Add(" ")

                    itmX.SubItems.Add(" ")

                    ' The totals row uses item-level styling, so MistyRose covers the whole row.
                    itmX.UseItemStyleForSubItems = True
                    itmX.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If


        '转换比率
        intCount = Me.ListView1.Items.Count
        ' Ratios are computed from the text already in the list, and the totals row is included.
        ' Its count equals t_lng, so its share column reads 100%. A blank cell counts as whatever
        ' StringToDouble returns for " ".
        If intCount > 1 Then
            For i = 0 To intCount - 1
                '开房次数比率
                dblOtherCount = main_ParamList.StringToDouble(Me.ListView1.Items.Item(i).SubItems(1).Text)
                dblSumCount = dblOtherCount

                ' With a zero stay total every share is shown as 100% instead of dividing by zero.
                If t_lng = 0 Then
                    dblOtherCount = 100
                Else
                    ' For example, 30 stays in a row out of 120 in total gives 25%.
                    dblOtherCount = Math.Round((dblOtherCount * 100) / t_lng, 1)
                End If

                Me.ListView1.Items.Item(i).SubItems(2).Text = Trim(dblOtherCount.ToString) & "%"
                '会员次数比率
                dblSumBarCount = main_ParamList.StringToDouble(Me.ListView1.Items.Item(i).SubItems(7).Text)

                If t_lng = 0 Then
                    dblOtherCount = 100
                Else
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / t_lng, 1)
                End If

                ' Column 9 is the member count's share of all stays. For example, 6 of 120 gives
                ' 5%.
                Me.ListView1.Items.Item(i).SubItems(9).Text = Trim(dblOtherCount.ToString) & "%"

                If dblSumCount = 0 Then
                    dblOtherCount = 100
                Else
                    ' Column 8 is the member count's share of this row's stays. For example, 6 of
                    ' 30 gives 20%. A row with 0 stays shows 100%.
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / dblSumCount, 1)
                End If
                Me.ListView1.Items.Item(i).SubItems(8).Text = Trim(dblOtherCount.ToString) & "%"
                '协议次数比率
                dblSumBarCount = main_ParamList.StringToDouble(Me.ListView1.Items.Item(i).SubItems(10).Text)

                If t_lng = 0 Then
                    dblOtherCount = 100
                Else
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / t_lng, 1)
                End If

                ' The agreement ratios follow the same pattern: column 12 against all stays,
                ' column 11 against this row.
                Me.ListView1.Items.Item(i).SubItems(12).Text = Trim(dblOtherCount.ToString) & "%"

                If dblSumCount = 0 Then
                    dblOtherCount = 100
                Else
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / dblSumCount, 1)
                End If
                Me.ListView1.Items.Item(i).SubItems(11).Text = Trim(dblOtherCount.ToString) & "%"

                '其他次数比率
                dblSumBarCount = main_ParamList.StringToDouble(Me.ListView1.Items.Item(i).SubItems(13).Text)

                If t_lng = 0 Then
                    dblOtherCount = 100
                Else
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / t_lng, 1)
                End If

                ' The other-count ratios follow it too: column 15 against all stays, column 14
                ' against this row.
                Me.ListView1.Items.Item(i).SubItems(15).Text = Trim(dblOtherCount.ToString) & "%"

                If dblSumCount = 0 Then
                    dblOtherCount = 100
                Else
                    dblOtherCount = Math.Round((dblSumBarCount * 100) / dblSumCount, 1)
                End If
                Me.ListView1.Items.Item(i).SubItems(14).Text = Trim(dblOtherCount.ToString) & "%"
            Next
        End If

        ' The saved index is reselected only if the new list still has that many items.
        If Me.ListView1.Items.Count > lngSelectIndex Then
            Me.ListView1.Items.Item(lngSelectIndex).Selected = True
        End If
        Me.UcWaiterFor1.Visible = False
        Exit Sub
ErrorHandler:
        ' Any error during the refresh, for example a failed query, leaves the list partly filled
        ' and hides the indicator.
        Me.UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Filter changes take effect only when this button runs the refresh.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' The print dialog gets this list and a subtitle built from the current range, filters, print
    ''' time and user name.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim frmPrint As frmListViewPrintSet
        frmPrint = New frmListViewPrintSet
        frmPrint.m_objListView = Me.ListView1
        frmPrint.m_strReportTitle = Me.Text
        frmPrint.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim(Me.ComboBox1.Text) & ", 方式:" & Trim(Me.ComboBox2.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmPrint.ShowDialog()
        ' When the dialog reports a saved configuration, the column settings are read again and
        ' header sorting is re-enabled or disabled to match.
        If frmPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmPrint.Dispose()
        frmPrint = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Pressing Enter runs the same refresh as Button1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' Choosing a filter only moves focus to the list; the data is not reloaded.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        Me.ListView1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        Me.ListView1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless long-range searches are allowed, a start before m_datReportServerDay is moved onto
    ''' that day, keeping the chosen time of day. Setting Value here raises this event again.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
