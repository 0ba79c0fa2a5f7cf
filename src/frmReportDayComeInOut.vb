' Builds a daily report of room rows whose selection time and cancel date both fall inside one
' 24-hour hotel-day window. The rows can be filtered by guest source type, room mode and a
' free-text search, and appear in ListView1 under a highlighted totals row. Load fills the filter
' combo boxes through InitBasicItem before the first RefreshRoomChangeList, because the refresh
' reads their text to build its WHERE clause. Later refreshes come from the query button, from
' Enter in the search box, or from a successful edit of a row opened by double-click. Column
' sorting and the print dialog both work on the same ListView1 that the refresh repopulates.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar
Imports System.Drawing.Printing

Public Class frmReportDayComeInOut
    ''' <summary>
    ''' Server time read once at load; only its date part is used, to seed the report day.
    ''' </summary>
    Dim m_datServerTime As Date
    ''' <summary>
    ''' DateTime1 takes only the date of the server time, and DateTime2 takes
    ''' main_ParamList.m_datNightCheckTime. The refresh later combines DateTime1's date with
    ''' DateTime2's time to set the start of the hotel day. Any error ends the handler silently
    ''' through labError.
    ''' </summary>
    Private Sub frmReportDayComeInOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo labError

        TextBox1.Text = ""
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' Column headers are clickable for sorting only when ReadReportConfigSub returns True; the
        ' same check runs again after the print dialog saves settings.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' InitBasicItem must run first, because with an empty ComboBox1 text the refresh would not
        ' see "<所有>" and would add a filter on Custom_Type=''.
        Call InitBasicItem()
        Call RefreshRoomChangeList()

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo labError

        ' Sorting by the clicked column is handed to ListViewSetOrder with the column index; any
        ' error is dropped.
        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
labError:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Stretches both group boxes to the client width measured from GroupBox1's left edge, and lets
    ''' GroupBox2 take the remaining height. The list is kept 4 pixels narrower and 10 pixels
    ''' shorter than its box, so it stays inset inside it.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo labError


        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub frmReportDayComeInOut_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" (all) followed by the guest source types from
    ''' TR_Basic_Item. ComboBox2 gets "&lt;所有&gt;" and four room modes, which RefreshRoomChangeList
    ''' matches by exact text in its Select Case.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo labError

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' Types are taken for the current chain plus rows with an empty Chain_No; single quotes in
        ' the chain number are doubled so the SQL literal stays well formed.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item" & " WHERE Item_Type='客源类型'" & " AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" & " OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim j As Integer = mds.Tables(0).Rows.Count
                If j > 0 Then
                    For i As Integer = 0 To j - 1
                        ' NULL names are skipped; the shared mds data set is cleared afterwards so
                        ' it holds no rows before the next query.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Both combos start on "<所有>", which the refresh treats as no filter.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
labError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from TR_Order_Room_List joined to TR_Order_Inform, one item per room row,
    ''' and appends a totals row only when at least one row came back. Each item's text holds
    ''' Order_No and its Tag holds ListNo, which Button4_Click uses to open the row.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo labError
        Dim j As Integer, i As Integer
        Dim tmpDate As Date
        Dim intPrice As Double
        Dim dblPrice As Double
        Dim selindex As Integer = 0
        Dim m_lngTimeFlagRoomCount As Long = 0
        Dim m_lngFreeFlagRoomCount As Long = 0
        Dim m_lngLongFlagRoomCount As Long = 0
        Dim m_lngTotalRoomCount As Long = 0

        intPrice = 0
        selindex = 0
        ' Remembers the selected position before clearing so it can be reselected after the
        ' reload. It is a position, not a record, so after a filter change it may land on a
        ' different row or on the totals row.
        If ListView1.SelectedItems.Count > 0 Then selindex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()

        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        Dim str As String
        ' Window example: day D with 06:00:00 in DateTime2 gives str "D 06:00:00" and tmpDate D+1
        ' 06:00:00. The query then keeps times from D 06:00:00 up to, but not including, D+1
        ' 06:00:00.
        str = DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss")
        tmpDate = str
        tmpDate = tmpDate.AddDays(1)

        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_BillState,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,"
        sqlstr = sqlstr & "a.Sited_LongFlag,b.Custom_Type,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_IDType,a.Man_IDNo,a.Man_Address FROM TR_Order_Room_List a,TR_Order_Inform b"

        ' Only orders in states 0, 1 or 3 and room rows in bill states 1, 2 or 3 are listed. Bill
        ' state 3 later shows as 退房 (checked out); the others show as 入住 (checked in).
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3) AND (a.Room_BillState=1 OR a.Room_BillState=2 OR a.Room_BillState=3)"
        ' SelectRoomTime and Cancel_Date must both fall inside the same window, so a row appears
        ' only when both times land in that hotel day.
        sqlstr = sqlstr & " AND a.SelectRoomTime>='" & str & "' AND a.SelectRoomTime<'" & tmpDate.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        sqlstr = sqlstr & " AND a.Cancel_Date>='" & str & "' AND a.Cancel_Date<'" & tmpDate.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        ' 日租房 requires both the time and free flags to be 0 and does not test Sited_LongFlag, so a
        ' long-term row with neither flag set also matches it.
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select
        ' The search text is matched exactly against order number, room number, ID type, ID number
        ' and sex, and as a substring against name and address.
        If Trim(TextBox1.Text).Length > 0 Then
            str = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & str & "' OR a.Room_No='" & str & "' OR a.Man_Name LIKE '%" & str & "%' OR a.Man_IDType='" & str & "'"
            sqlstr = sqlstr & " OR a.Man_IDNo='" & str & "' OR Man_Address LIKE '%" & str & "%' OR a.Man_Sex='" & str & "')"
        End If
        sqlstr = sqlstr & " ORDER BY a.Room_No ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    ' j becomes the last row index, so the loop covers every row.
                    j -= 1
                    Dim lstItem As ListViewItem = Nothing
                    For i = 0 To j
                        lstItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Order_No")) Then
                            lstItem.Text = Trim(mds.Tables(0).Rows(i)("Order_No"))
                        Else
                            lstItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_No")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        str = "入住"
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_BillState")) Then
                            If mds.Tables(0).Rows(i)("Room_BillState") = 3 Then str = "退房"
                        End If
                        lstItem.SubItems.Add(str)
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Price")) Then
                            ' Room_Price is only displayed; the RoomPrice column below is the one
                            ' summed into intPrice for the totals row.
                            dblPrice = mds.Tables(0).Rows(i)("Room_Price")
                            lstItem.SubItems.Add(Trim(dblPrice.ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) Then
                            dblPrice = mds.Tables(0).Rows(i)("RoomPrice")
                            lstItem.SubItems.Add(Trim(dblPrice.ToString))
                            ' Rows with a NULL RoomPrice add nothing to the total.
                            intPrice += dblPrice
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) Then
                            tmpDate = mds.Tables(0).Rows(i)("SelectRoomTime")
                            lstItem.SubItems.Add(tmpDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) Then
                            tmpDate = mds.Tables(0).Rows(i)("Cancel_Date")
                            lstItem.SubItems.Add(tmpDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_Days")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Sited_Days").ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        ' The mode label is overwritten in the order 长包, 钟点, 免费, so the last set
                        ' flag wins, while each set flag still adds to its own counter. For
                        ' example, a row with Sited_TimeFlag=1 and Sited_FreeFlag=1 shows 免费 yet
                        ' adds 1 to both the hourly and the free counts. Every row adds 1 to the
                        ' total count.
                        str = "日租"
                        m_lngTotalRoomCount += 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_LongFlag") > 0 Then str = "长包" : m_lngLongFlagRoomCount += 1
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then str = "钟点" : m_lngTimeFlagRoomCount += 1
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then str = "免费" : m_lngFreeFlagRoomCount += 1
                        End If
                        lstItem.SubItems.Add(str)
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_Type")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Custom_Type")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) Then
                            str = Trim(mds.Tables(0).Rows(i)("Man_Name"))
                            ' Name, ID number and address are each passed through
                            ' main_ParamList.CreateGuestInformPSW, with modes 0, 1 and 3
                            ' respectively, before being shown.
                            str = main_ParamList.CreateGuestInformPSW(0, str)
                            lstItem.SubItems.Add(str)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Sex")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Sex")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Count")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Count").ToString))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_IDType")) Then
                            lstItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_IDType")))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_IDNo")) Then
                            str = Trim(mds.Tables(0).Rows(i)("Man_IDNo"))
                            str = main_ParamList.CreateGuestInformPSW(1, str)
                            lstItem.SubItems.Add(str)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Address")) Then
                            str = Trim(mds.Tables(0).Rows(i)("Man_Address"))
                            str = main_ParamList.CreateGuestInformPSW(3, str)
                            lstItem.SubItems.Add(str)
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        ' ListNo goes into Tag, or "0" when it is NULL; Button4_Click passes this
                        ' Tag to ShowCheckInEdit.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            lstItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            lstItem.Tag = "0"
                        End If
                        ListView1.Items.Add(lstItem)
                    Next

                    ' The totals row fills all 16 columns. The RoomPrice sum sits under the
                    ' RoomPrice column, and the hourly, free, long-term and total counts occupy
                    ' cells after it. A column added to the data rows therefore needs a matching
                    ' cell here.
                    lstItem = New ListViewItem
                    lstItem.Text = "合计:"
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(Trim(intPrice.ToString))
                    lstItem.SubItems.Add("钟点房:" & Trim(m_lngTimeFlagRoomCount.ToString))
                    lstItem.SubItems.Add("免费房:" & Trim(m_lngFreeFlagRoomCount.ToString))
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add("长包房:" & Trim(m_lngLongFlagRoomCount.ToString))
                    lstItem.SubItems.Add("总房数:" & Trim(m_lngTotalRoomCount.ToString))
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    lstItem.SubItems.Add(" ")
                    ' UseItemStyleForSubItems makes the MistyRose background cover every cell of
                    ' the row.
                    lstItem.UseItemStyleForSubItems = True
                    lstItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(lstItem)
                End If
            End If
            mds.Clear()
        End If
        ' If the remembered position no longer exists, nothing is selected.
        If ListView1.Items.Count > selindex Then ListView1.Items(selindex).Selected = True

        UcWaiterFor1.Visible = False
        Exit Sub
' On any error the wait indicator is hidden, and the list keeps whatever items were added before
' the failure.
labError:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Hands ListView1 and a subtitle built from the current filters, the print time and the user
    ''' name to frmListViewPrintSet. If that dialog reports saved settings, ReadReportConfigSub
    ''' reloads them and header clickability is reset to match.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo labError

        Dim frmPrint As New frmListViewPrintSet
        frmPrint.m_objListView = ListView1
        frmPrint.m_strReportTitle = Me.Text
        frmPrint.m_strReportSubTitle = "酒店日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm") & ", 客源类型:" & Trim(ComboBox1.Text) & ", 方式:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmPrint.ShowDialog()
        If frmPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmPrint.Dispose() : frmPrint = Nothing
        Exit Sub

labError:
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected row for editing, passing its Order_No text and ListNo tag. The totals row
    ''' is skipped by recognising its "合计:" text, and the list reloads only when ShowCheckInEdit
    ''' returns True.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo labError

        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
            If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).Tag), "", False, "", False, False, Nothing, False) Then
                Call RefreshRoomChangeList()
            End If
        End If

        Exit Sub
labError:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo labError

        ' Moves focus to the search box, so a following Enter runs the refresh.
        TextBox1.Focus()
        Exit Sub

labError:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo labError

        TextBox1.Focus()
        Exit Sub

labError:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click opens the row exactly as Button4 does.
        Call Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless m_blnReportFindLongDay is set, a date earlier than m_datReportServerDay is raised to
    ''' that day, keeping the time of day. Assigning Value raises this event again, but the new
    ''' value is no longer earlier, so the check stops there.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo labError

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub

labError:
        Err.Clear()
    End Sub
End Class
