' Lists the occupied rooms recorded for one hotel date in TR_RepNightSitedList, filtered by
' customer source type, rent mode and an exact-match search term, and ends the list with a totals
' row. On load the dates are set, header clickability is taken from the saved report config, the
' filter combos are filled and the query runs; the refresh button and Enter in the search box run
' it again. InitBasicItem and RefreshRoomChangeList both reuse the shared mds dataset and sqlstr
' string, clearing mds before and after each query. Double-click opens detail for the selected
' row, and the print button hands the list view to a print settings dialog.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmReportNightSitedList
    ''' <summary>
    ''' Read once at load and only used to default the report date.
    ''' </summary>
    Private m_datServerTime As Date '服务器时间

    '窗体加载
    Private Sub frmReportNightSitedList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Any failure during load jumps to ErrorHandler and is cleared without a message, so the
        ' form can stay partly filled.
        On Error GoTo ErrorHandler

        '初始化
        TextBox1.Text = ""
        m_datServerTime = GetHotelSystemDate() '取当前系统时间

        ' The default report date is the day before the hotel system date.
        DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        ' Only the time part of DateTime2 is used, in the print subtitle and in the detail window
        ' start time.
        DateTime2.Value = main_ParamList.m_datNightCheckTime

        ' Headers are clickable only when a saved column config was read, and clicking them sorts
        ' through ColumnClick.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '初始化查询条件
        InitBasicItem()

        '刷新抬头列表
        RefreshRoomChangeList()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '抬列头排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler

        ListViewSetOrder(ListView1, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '重新设置窗体大小
    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler

        ' The group boxes stretch to the right edge, and the list view sits 4 px narrower and 10
        ' px shorter than GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Layout is recomputed on every resize; ReSizeForm swallows its own errors.
    ''' </summary>
    Private Sub frmReportNightSitedList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    '初始化查询条件
    Private Sub InitBasicItem()

        On Error GoTo ErrorHandler

        '客源类型
        ComboBox1.Items.Add("<所有>")

        '方式
        ComboBox2.Items.Add("<所有>")
        ' These mode strings must match the Select Case labels in RefreshRoomChangeList exactly,
        ' or the choice adds no filter.
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' Takes source types belonging to the current chain plus rows whose Chain_No is empty,
        ' which are shared by all chains.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND " & _
                 "(Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"

        sqlstr = sqlstr + " ORDER BY Item_Name ASC"

        ' The shared dataset is cleared before it is replaced, and again after its rows are copied
        ' out.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim i As Integer
        Dim InitAllNo As Integer


        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                InitAllNo = mds.Tables(0).Rows.Count
                If InitAllNo > 0 Then
                    For i = 0 To InitAllNo - 1

                        ' Null names are skipped and nothing is deduplicated, so a name stored
                        ' both for the chain and with an empty chain appears twice.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' "<所有>" is the value RefreshRoomChangeList reads as no filter for either combo.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    '刷新列表框
    Private Sub RefreshRoomChangeList()

        On Error GoTo ErrorHandler

        Dim ShowString As String

        Dim OrderDate As Date

        Dim j As Integer
        Dim Item As ListViewItem
        Dim RoomRent As Double
        Dim ShowRec As Integer

        Dim LongSiteNo, TimeSiteNo, FreeSiteNo, TotalSiteNo As Long
        ' Index 0 holds consumption, 1 payments, 2 balance and 3 room price; the totals row writes
        ' them in the order 3, 0, 1, 2 to match the column order.
        Dim TotalDouble(3) As Double
        Dim SortNo As Integer
        Dim PrevCursel As Integer

        TimeSiteNo = 0
        LongSiteNo = 0
        FreeSiteNo = 0
        TotalSiteNo = 0
        SortNo = 0

        TotalDouble(0) = 0
        TotalDouble(1) = 0
        TotalDouble(2) = 0
        TotalDouble(3) = 0

        ' The selection is kept by position, not by row identity, so after the filters change a
        ' different row may be reselected.
        PrevCursel = 0
        If ListView1.SelectedItems.Count > 0 Then
            PrevCursel = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        '显示等待
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' The balance is computed in SQL as payments minus consumption, rounded to two places. For
        ' example, 500 − 320.456 gives 179.54. The date is compared as a yyyy-MM-dd string.
        sqlstr = "SELECT *,ROUND(SumPayFor-SumValue,2)AS SumLeave FROM TR_RepNightSitedList WHERE HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'" & _
                 " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        '判断相关条件
        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes are doubled so the typed text stays inside the SQL literal.
            sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                ' The time, free and long flags are all excluded here, so only daily-rent rows
                ' pass this filter.
                sqlstr = sqlstr & " AND Sited_TimeFlag=0" & _
                                  " AND Sited_FreeFlag=0" & _
                                  " AND Sited_LongFlag=0"
            ' Each of these three modes checks only its own flag, so a row with two flags set
            ' matches both modes.
            Case "钟点房"
                sqlstr = sqlstr & " AND Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND Sited_LongFlag=1"
        End Select

        If Trim(TextBox1.Text).Length > 0 Then
            Dim strNo As String
            strNo = Replace(Trim(TextBox1.Text), "'", "''")

            ' The term must equal one of the five columns exactly; for example, "8012" finds room
            ' 8012 or order 8012 but not room 80123.
            sqlstr = sqlstr & " AND (Order_No='" & strNo & "' OR Room_No='" & strNo & "' OR Room_Type='" & strNo & "' OR CustomName='" & strNo & "' OR CustomIDNo='" & strNo & "')"
        End If

        sqlstr = sqlstr & " ORDER BY Room_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ShowRec = mds.Tables(0).Rows.Count
                If ShowRec > 0 Then

                    ' Converted to the last row index because the For loop bound is inclusive.
                    ShowRec = ShowRec - 1


                    For j = 0 To ShowRec

                        Item = New Windows.Forms.ListViewItem

                        ' The first column is a display sequence starting at 1, not a database
                        ' value.
                        SortNo = SortNo + 1
                        Item.Text = Trim(SortNo.ToString)

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_No")) Then
                            Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Room_No"))))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("BListNo")) Then
                            ' Button4 passes the Tag (BListNo, or "0" when null) to
                            ' ShowOrderConsume together with the order number.
                            Item.Tag = Trim(mds.Tables(0).Rows(j).Item("BListNo").ToString)
                        Else
                            Item.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Order_No")) Then
                            Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Order_No"))))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("CustomName")) Then
                            ShowString = Trim(CStr(mds.Tables(0).Rows(j).Item("CustomName")))
                            ' The guest name goes through CreateGuestInformPSW with mode 0, and
                            ' the ID number uses mode 1 further down; the returned text is shown
                            ' instead of the raw value.
                            ShowString = main_ParamList.CreateGuestInformPSW(0, ShowString)
                            Item.SubItems.Add(ShowString)
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SelectRoomTime")) Then
                            OrderDate = CDate(mds.Tables(0).Rows(j).Item("SelectRoomTime"))
                            Item.SubItems.Add(OrderDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Cancel_Date")) Then
                            OrderDate = CDate(mds.Tables(0).Rows(j).Item("Cancel_Date"))
                            Item.SubItems.Add(OrderDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        '方式
                        ShowString = "日租"
                        ' Every row counts as rented, whatever its mode.
                        TotalSiteNo = TotalSiteNo + 1

                        ' The flags are checked in the order long, time, free, and later ones
                        ' overwrite the label. A row with both the long and free flags shows 免费,
                        ' yet both LongSiteNo and FreeSiteNo go up by one.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Sited_LongFlag")) Then
                            ' Option Strict Off lets the untyped field be compared with 0
                            ' late-bound.
                            If mds.Tables(0).Rows(j).Item("Sited_LongFlag") > 0 Then
                                ShowString = "长包"
                                LongSiteNo = LongSiteNo + 1
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(j).Item("Sited_TimeFlag") > 0 Then
                                ShowString = "钟点"
                                TimeSiteNo = TimeSiteNo + 1
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(j).Item("Sited_FreeFlag") > 0 Then
                                ShowString = "免费"
                                FreeSiteNo = FreeSiteNo + 1
                            End If
                        End If

                        Item.SubItems.Add(ShowString)

                        '房价
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RoomPrice")) Then
                            RoomRent = CDbl(mds.Tables(0).Rows(j).Item("RoomPrice"))
                            Item.SubItems.Add(Trim(RoomRent.ToString))
                            ' RoomRent is reused as scratch for every money column, not just the
                            ' price.
                            TotalDouble(3) = TotalDouble(3) + RoomRent
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        '累计消费
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SumValue")) Then
                            RoomRent = CDbl(mds.Tables(0).Rows(j).Item("SumValue"))
                            Item.SubItems.Add(Trim(RoomRent.ToString))
                            TotalDouble(0) = TotalDouble(0) + RoomRent
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        '累计付款
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SumPayFor")) Then
                            RoomRent = CDbl(mds.Tables(0).Rows(j).Item("SumPayFor"))
                            Item.SubItems.Add(Trim(RoomRent.ToString))
                            TotalDouble(1) = TotalDouble(1) + RoomRent
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        '当前余额
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("SumLeave")) Then
                            ' In SQL a NULL in either input makes SumLeave NULL, so that row shows
                            ' blank and adds nothing to the balance total.
                            RoomRent = CDbl(mds.Tables(0).Rows(j).Item("SumLeave"))
                            Item.SubItems.Add(Trim(RoomRent.ToString))
                            TotalDouble(2) = TotalDouble(2) + RoomRent
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("CustomType")) Then
                            Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("CustomType"))))
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        '证件号
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("CustomIDNo")) Then
                            ShowString = Trim(CStr(mds.Tables(0).Rows(j).Item("CustomIDNo")))
                            ShowString = main_ParamList.CreateGuestInformPSW(1, ShowString)
                            Item.SubItems.Add(ShowString)
                        Else
                            Item.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(Item)


                    Next

                    ' The totals row is added only when the query returned rows. Its "合计:" marker
                    ' in the second column is what Button4 checks so the row is ignored.
                    Item = New Windows.Forms.ListViewItem
                    Item.Text = " "
                    Item.SubItems.Add("合计:")
                    Item.SubItems.Add("出租房数:" & Trim(TotalSiteNo.ToString))
                    Item.SubItems.Add("钟点房:" & Trim(TimeSiteNo.ToString))
                    Item.SubItems.Add("免费房:" & Trim(FreeSiteNo.ToString))
                    Item.SubItems.Add("长包房:" & Trim(LongSiteNo.ToString))

                    ' A blank under the mode column keeps the money totals aligned with the price,
                    ' consumption, payment and balance columns.
                    Item.SubItems.Add(" ")

                    Item.SubItems.Add(Trim(TotalDouble(3).ToString))
                    Item.SubItems.Add(Trim(TotalDouble(0).ToString))
                    Item.SubItems.Add(Trim(TotalDouble(1).ToString))
                    Item.SubItems.Add(Trim(TotalDouble(2).ToString))
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")

                    Item.UseItemStyleForSubItems = True
                    Item.BackColor = Color.MistyRose
                    ListView1.Items.Add(Item)

                End If
            End If

            mds.Clear()
        End If

        ' The item count includes the totals row, so the earlier position can land on it; a
        ' position past the end selects nothing.
        If ListView1.Items.Count > PrevCursel Then
            ListView1.Items(PrevCursel).Selected = True
        End If

        ' The wait indicator is hidden on both the normal and the error path.
        UcWaiterFor1.Visible = False

        Exit Sub
ErrorHandler:
        UcWaiterFor1.Visible = False
        ' Unlike the other handlers, a refresh failure is reported to the user before it is
        ' cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '刷新抬头列表
        RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler


        Dim f As New frmListViewPrintSet
        f.m_objListView = ListView1
        f.m_strReportTitle = Me.Text
        ' The subtitle records every active filter, the report date with DateTime2's time, and who
        ' printed it and when.
        f.m_strReportSubTitle = "酒店日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & _
                                                 " " & DateTime2.Value.ToString("HH:mm") & _
                                                ", 客源类型:" & Trim(ComboBox1.Text) & _
                                                ", 方式:" & Trim(ComboBox2.Text) & _
                                                ", 查找:" & Trim(TextBox1.Text) & _
                                                ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & _
                                                ", 打印人:" & Trim(main_ParamList.m_strUserName)
        f.ShowDialog()

        ' The dialog may save a new column config, so it is read again to refresh header
        ' clickability.
        If f.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        f.Dispose()
        f = Nothing

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter in the search box runs the same query as the refresh button.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler

        If ListView1.Items.Count > 0 Then

            If ListView1.SelectedItems.Count > 0 Then

                Dim Status As String
                ' For data rows this reads the room-number column; only the totals row holds "合計:"
                ' there.
                Status = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                If Status = "合计:" Then
                    Exit Sub
                End If

                If Status = "已退房" Or Status = "临时帐" Then
                    Dim datStartTime As Date
                    ' The window starts on DateTime1's date at DateTime2's time and lasts one day.
                    ' For example, day D at 06:00:00 covers D 06:00 to D+1 06:00.
                    datStartTime = CDate(DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss"))

                    Dim f As New frmReportBillItemList

                    f.m_strBillType = Status
                    f.m_datStartTime = datStartTime
                    f.m_datEndTime = datStartTime.AddDays(1)
                    f.ShowDialog()
                    f.Dispose()
                    f = Nothing
                Else
                    ' The order number comes from the third column and the BListNo from the row's
                    ' Tag.
                    ShowOrderConsume(Trim(ListView1.SelectedItems(0).SubItems(2).Text), Trim(CStr(ListView1.SelectedItems(0).Tag)), False, False, Nothing, False)
                End If

            End If

        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Focus moves to the search box after a filter is picked, so Enter runs the query at once.
        TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        '控制修改日期时间
        If main_ParamList.m_blnReportFindLongDay = False Then
            ' When long-range lookup is off, the date cannot go before m_datReportServerDay; it is
            ' reset to that day and keeps the chosen time. The reassignment fires ValueChanged
            ' again, but that pass no longer falls below the limit, so it stops.
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
