''' <summary>
''' Shows a report of sales for one hotel date and the current chain, read from
''' TR_RepHotelCustomSource into a ListView. Rows are grouped into a room-type section and a channel
''' section, each under a highlighted header row. Load sets the default dates, applies the saved
''' column layout, then fills the list. Button1 fills the list again, and a date change alone does
''' not. Other buttons open the print settings dialog or a related MDI child report for the same
''' date. The query and its results pass through the shared sqlstr and mds variables rather than
''' locals.
''' </summary>
Public Class frmReportHotelSource
    ''' <summary>
    ''' Read once at load and used only to set DateTime1 to the day before the hotel system date.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportHotelSource_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandle

        m_datServerTime = GetHotelSystemDate()

        ' If the hotel system date is day D, the report opens on day D-1. Setting Value here can
        ' raise DateTime1_ValueChanged, which may move the date forward to the allowed minimum.
        Me.DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        ' DateTime2 plays no part in the query. Only its HH:mm text appears in the printed
        ' subtitle.
        Me.DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' ReadReportConfigSub returns whether a saved column layout was applied. Headers are
        ' clickable only then, so column sorting is offered only with a saved layout.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Any error before this point skips the first fill without a message, because errHandle
        ' below only clears the error.
        Call RefreshHotelReport()

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errHandle
        ' Sort errors are discarded, so a failed sort leaves the list in its current order.
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errHandle

        ' Stretches GroupBox1 to the right edge and lets GroupBox2 fill the rest of the height
        ' below its Top. For example, a client area of 800x600 with GroupBox1.Left 0 and
        ' GroupBox2.Top 80 gives GroupBox2 a size of 800x520.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top

        ' Insets the list 4 pixels in width and 10 in height inside GroupBox2, so the example
        ' above gives 796x510. Errors from very small windows are discarded.
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmReportHotelSource_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the database for the date in DateTime1. Rows are sorted by
    ''' TypeID, and a channel header row is inserted where TypeID first becomes 1. The first column
    ''' holds a running row number that starts again at 1 in the channel section.
    ''' </summary>
    Private Sub RefreshHotelReport()
        On Error GoTo errHandle

        Dim intListNo As Integer
        Dim intTypeID As Integer
        Dim intOldTypeID As Integer

        Dim intCount As Integer
        Dim lviX As ListViewItem
        Dim intRow As Integer

        Dim dblTemp As Double
        Dim strTemp As String

        ' The selection is remembered by position, not by content. After a reload, the same row
        ' index is selected again even if the data at that position has changed.
        Dim intSelectIndex As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' The wait panel is hidden again at the end, or in the error handler.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        intListNo = 0
        intCount = 0
        intTypeID = 0
        intOldTypeID = 0

        ' Only the calendar day of DateTime1 is used, formatted as yyyy-MM-dd. Single quotes in
        ' the chain number are doubled so they stay inside the SQL string literal.
        sqlstr = "SELECT * FROM TR_RepHotelCustomSource WHERE HotelDate='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        ' Sorting by TypeID keeps each type's rows together, so the channel header can be inserted
        ' only once. Rows with a null TypeID are treated as 0.
        sqlstr = sqlstr & " ORDER BY TypeID ASC,ListNo ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count

                ' The header row has 15 subitems, the same as a data row (the name plus 14 numeric
                ' fields), so every row fills every column.
                If intCount > 0 Then
                    lviX = New ListViewItem
                    lviX.Text = " "
                    lviX.SubItems.Add("房型销售统计")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")

                    lviX.BackColor = Color.MistyRose
                    lviX.UseItemStyleForSubItems = True
                    ' The "Not" tag marks section header rows. Data rows are added with no Tag.
                    lviX.Tag = "Not"
                    Me.ListView1.Items.Add(lviX)

                    ' The count is reduced by one because the For loop's upper bound is inclusive.
                    intCount = intCount - 1

                    For intRow = 0 To intCount
                        ' The number is increased before the section check, so the first room-type
                        ' row shows 1.
                        intListNo = intListNo + 1

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("TypeID")) Then
                            intTypeID = mds.Tables(0).Rows(intRow)("TypeID")
                        Else
                            intTypeID = 0
                        End If

                        ' Only a change to TypeID 1 adds a header. A change to any other value
                        ' just updates intOldTypeID, and numbering carries on.
                        If intTypeID <> intOldTypeID Then
                            intOldTypeID = intTypeID

                            If intOldTypeID = 1 Then
                                ' intListNo is briefly reused as an index to recolour the last row
                                ' added before the channel section. With a header and five room
                                ' rows, Items.Count is 6 and index 5 is the fifth room row. If
                                ' there are no room rows, the header itself is recoloured.
                                If Me.ListView1.Items.Count > 0 Then
                                    intListNo = Me.ListView1.Items.Count - 1
                                    Me.ListView1.Items(intListNo).BackColor = Color.Linen
                                    Me.ListView1.Items(intListNo).UseItemStyleForSubItems = True
                                End If
                                lviX = New ListViewItem
                                lviX.Text = " "
                                lviX.SubItems.Add("渠道销售统计")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.SubItems.Add(" ")
                                lviX.BackColor = Color.MistyRose
                                lviX.UseItemStyleForSubItems = True
                                lviX.Tag = "Not"
                                Me.ListView1.Items.Add(lviX)

                                ' Restarts the numbering so the first channel row shows 1.
                                intListNo = 1
                            End If

                        End If

                        lviX = New ListViewItem
                        lviX.Text = Trim(intListNo.ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("ItemName")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intRow)("ItemName"))
                        Else
                            strTemp = " "
                        End If

                        lviX.SubItems.Add(strTemp)

                        ' Every numeric field follows the same pattern. A null or zero value shows
                        ' as blank, and any other value is converted from Object to Double and
                        ' shown with Double.ToString.
                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("RoomPrice")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("RoomPrice")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("RoomCount")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("RoomCount")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZCount")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZCount")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("AVPrice")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("AVPrice")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        ' Rates are shown as stored, with "%" added, so a stored 85.5 appears as
                        ' "85.5%" with no scaling.
                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZRateVal")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZRateVal")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString) & "%")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("RevPer")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("RevPer")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        ' The fields with M and Y suffixes repeat the count, average price, rate
                        ' and RevPer pattern in two further column groups.
                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZCountM")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZCountM")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("AVPriceM")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("AVPriceM")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZRateValM")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZRateValM")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString) & "%")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("RevPerM")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("RevPerM")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZCountY")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZCountY")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("AVPriceY")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("AVPriceY")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("CZRateValY")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("CZRateValY")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString) & "%")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow)("RevPerY")) Then
                            dblTemp = mds.Tables(0).Rows(intRow)("RevPerY")
                        Else
                            dblTemp = 0
                        End If
                        If dblTemp = 0 Then
                            lviX.SubItems.Add(" ")
                        Else
                            lviX.SubItems.Add(Trim(dblTemp.ToString))
                        End If

                        Me.ListView1.Items.Add(lviX)
                    Next
                End If
            End If

            ' Empties the shared dataset once its rows have been copied into the list.
            mds.Clear()
        End If

        ' intSelectIndex starts at 0, so the first row (the header) is selected whenever the list
        ' is not empty, even if nothing was selected before the reload.
        If Me.ListView1.Items.Count > intSelectIndex Then
            Me.ListView1.Items(intSelectIndex).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False

        Exit Sub
' Any failure hides the wait panel and shows the error, since the list may be left partly filled.
errHandle:
        Me.UcWaiterFor1.Visible = False
        MsgBox("刷新数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errHandle
        ' The dialog receives the ListView itself and the form title, and builds the printout from
        ' them.
        Dim fm As New frmListViewPrintSet
        fm.m_objListView = Me.ListView1
        fm.m_strReportTitle = Me.Text
        ' The subtitle joins the hotel date from DateTime1 with only the time from DateTime2,
        ' followed by the user name.
        fm.m_strReportSubTitle = "酒店日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " " & Me.DateTime2.Value.ToString("HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        fm.ShowDialog()
        ' If the dialog saved a new column layout, it is read back and the header rule from Load
        ' is applied again.
        If fm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If

        End If
        fm.Dispose()
        fm = Nothing

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errHandle
        Dim fm As Form
        ' Reuses the first open frmReportHotelSitedList child it finds, moving it to this report's
        ' date. Otherwise it creates a new one with that date.
        For Each fm In frmMain.MdiChildren
            If TypeOf fm Is frmReportHotelSitedList Then
                fm.Activate()
                fm.WindowState = FormWindowState.Maximized
                CType(fm, frmReportHotelSitedList).RefreshNewHotelDay(Me.DateTime1.Value.Date)
                Exit Sub
            End If
        Next

        ' The new form is given the date only, with the time of day removed.
        fm = New frmReportHotelSitedList(Me.DateTime1.Value.Date)
        fm.MdiParent = frmMain
        fm.Show()
        fm.WindowState = FormWindowState.Maximized

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errHandle
        ' Unless long-range lookup is allowed, a date before m_datReportServerDay is moved to that
        ' day, and the time of day already picked is kept. The list is not refreshed here, so
        ' Button1 is still needed to see the data.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Runs the same rebuild as Load, using whatever date DateTime1 now holds.
        Call RefreshHotelReport()
    End Sub
End Class
