''' <summary>
''' Builds a room-stay report for a time window and shows it in ListView1, one row per grouped stay
''' plus a totals row. Load sets the window from the server date and the night-check time, applies
''' the saved column settings, fills the filter combo boxes and then runs the first query. Button1
''' re-runs the query, and Button2 passes the list to a print dialog. InitBasicItem and
''' RefreshRoomChangeList share the module-level sqlstr and mds, and each clears mds before reusing
''' it. InitBasicItem must run before the first refresh, because the refresh treats any combo text
''' other than "&lt;所有&gt;", even an empty one, as a filter value.
''' </summary>
Public Class frmReportSiteRoomListB
    ''' <summary>
    ''' Captured once at load and used only to build the default start of the window.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportSiteRoomListB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure here is swallowed, so the form can open with partly filled controls or an
        ' empty list.
        On Error GoTo err
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
        ' 23.9999 hours is about 23:59:59.64, so the window ends just under a day after the start.
        ' For example, a start of 06:00:00 gives an end of about 05:59:59 the next day.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' Headers become clickable only when the saved configuration loads, and ColumnClick
        ' sorting depends on that. Button2 repeats this same check after the print settings are
        ' saved.
        If (ReadReportConfigSub(Me.ListView1) = True) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        InitBasicItem()
        RefreshRoomChangeList()
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err
        ' Fires only when HeaderStyle is Clickable. Sorting errors are ignored.
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' GroupBox1 stretches to the right edge, and GroupBox2 copies that width and fills the rest of
    ''' the height. The list is inset by 4 px and 10 px inside GroupBox2. Any exception during
    ''' resizing is discarded.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub frmReportSiteRoomListB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' ComboBox2's fixed entries must match the Case labels in RefreshRoomChangeList exactly, or
    ''' choosing them filters nothing. ComboBox1 and ComboBox3 are filled from the database.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo err
        Dim rowCount As Integer
        Dim r As Integer
        Dim intSortIndex As Integer
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("日租房")
        Me.ComboBox2.Items.Add("钟点房")
        Me.ComboBox2.Items.Add("免费房")
        Me.ComboBox2.Items.Add("长包房")
        Me.ComboBox3.Items.Add("<所有>")

        ' One UNION query fetches two item types at once. The constant MRID tags each row as 1 or
        ' 2 so the loop can send it to the right combo box. Rows for the current chain and rows
        ' with a blank Chain_No are both included.
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION Select 2 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' Or Chain_No='') AND Item_Type='客源渠道'"
        ' Ordering by MRID first keeps each group together, with names sorted alphabetically
        ' inside each group.
        sqlstr = sqlstr & " ORDER BY MRID,Item_Name ASC"
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                rowCount = mds.Tables(0).Rows.Count
                If (rowCount > 0) Then
                    For r = 0 To rowCount - 1
                        ' A null MRID becomes 0, which matches neither branch, so that row is
                        ' skipped.
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("MRID"))) Then
                            intSortIndex = CInt(mds.Tables(0).Rows(r).Item("MRID"))
                        Else
                            intSortIndex = 0
                        End If
                        If (intSortIndex = 1) Then
                            If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Item_Name"))) Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(r).Item("Item_Name")))
                            End If
                        ElseIf (intSortIndex = 2) Then
                            If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Item_Name"))) Then
                                Me.ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(r).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' "<所有>" is the no-filter value that RefreshRoomChangeList checks for, so all three boxes
        ' start unfiltered.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有>"
        Exit Sub
err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the TR_RoomCountSumB function using the current window and filters,
    ''' then adds a totals row. The wait indicator is hidden on both the success path and the error
    ''' path.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo err
        Dim datDateValue As Date
        Dim rowCount As Integer
        Dim r As Integer
        Dim intSelectIndex As Integer
        Dim strSelectCustomSource As String
        Dim strSelectStayWay As String
        Dim lngTotalCount As Long
        Dim lngCounter As Long = 0
        Dim sglActualSales As Double
        Dim sglRoomVal As Double
        Dim sglBarVal As Double
        Dim sglOtherVal As Double
        Dim sglSumVal1 As Double
        Dim sglSumVal2 As Double
        Dim sglSumVal3 As Double
        Dim TotalResult As Double
        Dim objItem1 As ListViewItem
        Dim dblRealRoomPrice As Double
        Dim strTempG As String
        Dim strTempA As String


        ' The selected index is remembered so the same position can be selected again after the
        ' list is rebuilt. It defaults to 0, so the first row is selected whenever any rows exist.
        intSelectIndex = 0
        If (Me.ListView1.SelectedItems.Count > 0) Then
            intSelectIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If
        Me.ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        lngTotalCount = 0
        sglSumVal1 = 0
        sglSumVal2 = 0
        sglSumVal3 = 0
        TotalResult = 0
        sglRoomVal = 0
        sglBarVal = 0
        sglOtherVal = 0
        strSelectCustomSource = ""
        ' Customer type and channel are joined with AND when both are set, and either one may
        ' appear alone. Single quotes are doubled before the text is embedded in the SQL.
        If (Trim(Me.ComboBox1.Text) <> "<所有>") Then
            strSelectCustomSource = " Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
            If (Trim(Me.ComboBox3.Text) <> "<所有>") Then
                strSelectCustomSource = strSelectCustomSource & " AND Custom_Source='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
            End If
        Else
            If (Trim(Me.ComboBox3.Text) <> "<所有>") Then
                strSelectCustomSource = " Custom_Source='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
            End If
        End If
        strSelectStayWay = ""
        ' Free beats hourly in the row label. 日租房 excludes the hourly, free and long-term flags.
        Select Case Trim(Me.ComboBox2.Text)
            Case "日租房"
                strSelectStayWay = "(Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND ISNULL(Sited_LongFlag,0)=0)"
            Case "钟点房"
                strSelectStayWay = "Sited_TimeFlag=1"
            Case "免费房"
                strSelectStayWay = "Sited_FreeFlag=1"
            Case "长包房"
                strSelectStayWay = "Sited_LongFlag=1"
        End Select
        ' The stay-way clause is joined with AND when a customer filter already exists. Otherwise
        ' it becomes the whole filter, behind a leading space.
        If (strSelectStayWay.Length > 0) Then
            If (strSelectCustomSource.Length > 0) Then
                strSelectCustomSource = strSelectCustomSource & " AND " & strSelectStayWay
            Else
                strSelectCustomSource = strSelectCustomSource & " " & strSelectStayWay
            End If
        End If
        ' strSelectStayWay is reused to hold a cutoff made from DateTime2's date and the
        ' time-of-day in m_datHalfDayNoAddTime2. This cutoff is passed as the function's fourth
        ' argument. For example, an end date D and a time of 14:00:00 give "D 14:00:00".
        strSelectStayWay = Me.DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datHalfDayNoAddTime2.ToString("HH:mm:ss")
        ' The three SUMs total each stay's room, bar and overall amounts over every row that
        ' shares the grouped columns.
        sqlstr = "SELECT Room_No,Room_Type,SelectRoomTime,Cancel_Date,Sited_Days,Custom_No,Vip_SubNo,RoomPrice,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,SUM(RoomScoreSum)AS SumRoomVal,SUM(RoomBarSum)AS SumBarVal,SUM(AllScoreSum)AS SumAllVal"
        sqlstr = sqlstr & ",Custom_Type,Custom_Source,Man_Name,Man_TelNo,Remarks FROM dbo.TR_RoomCountSumB('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strSelectStayWay & "')"
        ' The filter is applied to the function's result rows, before grouping.
        If (strSelectCustomSource.Length > 0) Then
            sqlstr = sqlstr & " WHERE " & strSelectCustomSource
        End If
        ' The GROUP BY must list every non-aggregated column in the SELECT, so a column added
        ' above must also be added here.
        sqlstr = sqlstr & " GROUP BY Room_No,Room_Type,SelectRoomTime,Cancel_Date,Sited_Days,Custom_No,Vip_SubNo,RoomPrice,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Custom_Type,Custom_Source,Man_Name,Man_TelNo,Remarks"
        sqlstr = sqlstr & " ORDER BY Room_No ASC"
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        strSelectCustomSource = ""
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                rowCount = mds.Tables(0).Rows.Count
                If (rowCount > 0) Then
                    rowCount = rowCount - 1
                    For r = 0 To rowCount
                        objItem1 = New ListViewItem
                        ' Row numbers start at 1 and count only data rows.
                        lngCounter = lngCounter + 1
                        objItem1.Text = Trim(lngCounter.ToString)
                        ' A null becomes a single space instead of being skipped, which keeps
                        ' every later column at a fixed index. The Linen colouring of indexes 12
                        ' to 15 and the layout of the totals row both rely on this.
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Custom_Type"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Custom_Type")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Custom_Source"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Custom_Source")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Man_Name"))) Then
                            strTempA = Trim(mds.Tables(0).Rows(r).Item("Man_Name"))
                            ' The name is shown as returned by CreateGuestInformPSW with mode 0,
                            ' not as the raw column value. The phone number below uses mode 2.
                            strTempA = main_ParamList.CreateGuestInformPSW(0, strTempA)
                            objItem1.SubItems.Add(strTempA)
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Man_TelNo"))) Then
                            strTempA = Trim(mds.Tables(0).Rows(r).Item("Man_TelNo"))
                            strTempA = main_ParamList.CreateGuestInformPSW(2, strTempA)
                            objItem1.SubItems.Add(strTempA)
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Room_No"))) Then
                            strTempA = Trim(mds.Tables(0).Rows(r).Item("Room_No"))
                            objItem1.SubItems.Add(strTempA)
                            strSelectCustomSource = strSelectCustomSource & " AND Room_No<>'" & strTempA & "'"
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Room_Type"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Room_Type")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("SelectRoomTime"))) Then
                            datDateValue = CDate(mds.Tables(0).Rows(r).Item("SelectRoomTime"))
                            objItem1.SubItems.Add(datDateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Cancel_Date"))) Then
                            datDateValue = CDate(mds.Tables(0).Rows(r).Item("Cancel_Date"))
                            objItem1.SubItems.Add(datDateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Sited_Days"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Sited_Days").ToString))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        ' The label starts as daily, and the long-term, hourly and free checks run
                        ' in that order, so the last flag set wins. For example, a row with both
                        ' Sited_TimeFlag and Sited_FreeFlag at 1 is labelled 免费.
                        strTempG = "日租"
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Sited_LongFlag"))) Then
                            If (mds.Tables(0).Rows(r).Item("Sited_LongFlag") > 0) Then
                                strTempG = "长包"
                            End If
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Sited_TimeFlag"))) Then
                            If (mds.Tables(0).Rows(r).Item("Sited_TimeFlag") > 0) Then
                                strTempG = "钟点"
                            End If
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Sited_FreeFlag"))) Then
                            If (mds.Tables(0).Rows(r).Item("Sited_FreeFlag") > 0) Then
                                strTempG = "免费"
                            End If
                        End If

                        objItem1.SubItems.Add(strTempG)
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("RoomPrice"))) Then
                            ' Amounts are shown and summed as absolute values, so a RoomPrice of
                            ' -120 appears as 120 and adds 120 to the total.
                            dblRealRoomPrice = Math.Abs(mds.Tables(0).Rows(r).Item("RoomPrice"))
                            objItem1.SubItems.Add(Trim(dblRealRoomPrice.ToString))
                            sglSumVal1 = sglSumVal1 + dblRealRoomPrice
                        Else
                            dblRealRoomPrice = 0
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("SumRoomVal"))) Then
                            ' The else branch resets sglRoomVal to 0 so that a null does not carry
                            ' the previous row's value into the other-amount calculation. The same
                            ' applies to sglBarVal.
                            sglRoomVal = Math.Abs(mds.Tables(0).Rows(r).Item("SumRoomVal"))
                            objItem1.SubItems.Add(Trim(sglRoomVal.ToString))
                            sglSumVal2 = sglSumVal2 + sglRoomVal
                        Else
                            sglRoomVal = 0
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("SumBarVal"))) Then
                            sglBarVal = Math.Abs(mds.Tables(0).Rows(r).Item("SumBarVal"))
                            objItem1.SubItems.Add(Trim(sglBarVal.ToString))
                            sglSumVal3 = sglSumVal3 + sglBarVal
                        Else
                            sglBarVal = 0
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("SumAllVal"))) Then
                            ' Unlike the other amounts, SumAllVal is kept with its sign. A null
                            ' counts as 0.
                            sglActualSales = mds.Tables(0).Rows(r).Item("SumAllVal")
                            TotalResult = TotalResult + sglActualSales
                        Else
                            sglActualSales = 0
                        End If
                        ' The other amount is the overall total minus the absolute room and bar
                        ' amounts. For example, an overall amount of 300, room of -200 and bar of
                        ' 50 give 300 - 200 - 50 = 50.
                        sglOtherVal = sglActualSales - sglRoomVal - sglBarVal
                        ' Zero amounts show as blank cells, not "0".
                        If (sglOtherVal = 0) Then
                            objItem1.SubItems.Add(" ")
                        Else
                            objItem1.SubItems.Add(Trim(sglOtherVal.ToString))
                        End If
                        If (sglActualSales = 0) Then
                            objItem1.SubItems.Add(" ")
                        Else
                            objItem1.SubItems.Add(Trim(sglActualSales.ToString))
                        End If

                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Vip_SubNo"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Vip_SubNo")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Custom_No"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Custom_No")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(r).Item("Remarks"))) Then
                            objItem1.SubItems.Add(Trim(mds.Tables(0).Rows(r).Item("Remarks")))
                        Else
                            objItem1.SubItems.Add(" ")
                        End If
                        ' Indexes 12 to 15 are the room, bar, other and overall columns. The Linen
                        ' colour only shows because UseItemStyleForSubItems is turned off on the
                        ' next line.
                        objItem1.SubItems(12).BackColor = System.Drawing.Color.Linen
                        objItem1.SubItems(13).BackColor = System.Drawing.Color.Linen
                        objItem1.SubItems(14).BackColor = System.Drawing.Color.Linen
                        objItem1.SubItems(15).BackColor = System.Drawing.Color.Linen
                        objItem1.UseItemStyleForSubItems = False
                        Me.ListView1.Items.Add(objItem1)
                    Next
                    ' The totals row is added only when the query returned rows. Its text cell
                    ' plus ten blanks line the sums up with columns 11 to 15.
                    objItem1 = New ListViewItem
                    objItem1.Text = "合计:"
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(Trim(sglSumVal1.ToString))
                    objItem1.SubItems.Add(Trim(sglSumVal2.ToString))
                    objItem1.SubItems.Add(Trim(sglSumVal3.ToString))
                    ' The other total is worked out again from the running totals rather than
                    ' summed from each row, and it is rounded to 2 decimals. For example, 500 -
                    ' 300 - 80 gives 120.
                    objItem1.SubItems.Add(Trim((Math.Round(TotalResult - sglSumVal2 - sglSumVal3, 2)).ToString))
                    objItem1.SubItems.Add(Trim(TotalResult.ToString))
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    objItem1.SubItems.Add(" ")
                    ' Item style is kept here so that the MistyRose back colour fills the whole
                    ' totals row.
                    objItem1.UseItemStyleForSubItems = True

                    objItem1.BackColor = System.Drawing.Color.MistyRose
                    Me.ListView1.Items.Add(objItem1)
                End If
            End If
            mds.Clear()
        End If
        ' Items.Count includes the totals row, so a remembered index can land on it. An index that
        ' is now out of range leaves nothing selected.
        If (Me.ListView1.Items.Count > intSelectIndex) Then
            Me.ListView1.Items.Item(intSelectIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
err:
        ' On any failure the partial list is cleared and the error text is shown, so no half-built
        ' report stays on screen.
        UcWaiterFor1.Visible = False
        Me.ListView1.Items.Clear()
        MsgBox("刷新数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Applies the filters currently in the combo boxes and date pickers. Changing a filter by
        ' itself does not refresh the list.
        RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err
        Dim m_objForm As frmListViewPrintSet
        m_objForm = New frmListViewPrintSet
        ' The dialog receives the ListView itself, and the subtitle records the date window,
        ' customer type, stay way, print time and user.
        m_objForm.m_objListView = Me.ListView1
        m_objForm.m_strReportTitle = Me.Text
        m_objForm.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim(Me.ComboBox1.Text) & ", 方式:" & Trim(Me.ComboBox2.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        m_objForm.ShowDialog()
        ' If the dialog saved new column settings, they are read back and the header clickability
        ' is chosen again, as at load.
        If (m_objForm.m_blnSaveConfitFlag = True) Then
            If (ReadReportConfigSub(Me.ListView1) = True) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' The dialog is disposed here because ShowDialog does not dispose a form when it closes.
        m_objForm.Dispose()
        m_objForm = Nothing
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter runs the same refresh as Button1. Other keys are left to default handling.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err
        ' Selecting a filter only moves focus to the list. The report does not change until
        ' Button1 is pressed.
        Me.ListView1.Focus()
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo err
        ' Same behaviour as ComboBox1: focus moves and no query runs.
        Me.ListView1.Focus()
        Exit Sub
err:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err
        ' When long-range searching is off, a start before the report day is moved onto that day
        ' while keeping its time-of-day. For example, with report day D, a pick of D-3 22:00
        ' becomes D 22:00. DateTime2 is not checked here.
        If (main_ParamList.m_blnReportFindLongDay = False) Then
            If (Me.DateTime1.Value < main_ParamList.m_datReportServerDay) Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err:
        Err.Clear()
    End Sub
End Class
