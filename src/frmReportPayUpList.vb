' Shows the current chain's payment handover records in a date range as a list, filtered by check
' state and by handing-over user, and adds a totals row at the end. Load fills both filter boxes
' and then calls RefreshReport, which queries the records and builds each row in a fixed column
' order. The edit, detail and delete handlers later read values back from those column positions
' and from the Tag fields that RefreshReport sets. The queries share the module-level sqlstr and
' mds. None of the filters take effect until the refresh button is pressed.
Option Explicit On
Public Class frmReportPayUpList
    ''' <summary>
    ''' Stays True until Load has finished its first refresh. ComboBox1_SelectedIndexChanged exits
    ''' early while it is True, so setting ComboBox1.Text during Load does nothing more. If Load
    ''' fails, the error handler skips the reset and the flag stays True.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    Private Sub frmReportPayUpList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Err_fc

        Exit Sub
Err_fc:
        Err.Clear()
    End Sub

    Private Sub frmReportPayUpList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Err_kd

        ' Escape closes the form only while the close button is enabled, and it goes through that
        ' button's handler so closing has a single path.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then
                Call ButtonX3_Click(sender, e)
                Exit Sub
            End If
        End If

        Exit Sub
Err_kd:
        Err.Clear()
    End Sub

    Private Sub frmReportPayUpList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_fl
        Call SetFormIcon(Me)
        ' Setting Value raises DateTime1_ValueChanged, which may move the start forward to the
        ' server report day.
        DateTime1.Value = Today

        ' 23.999999 hours is 23 h 59 min 59.996 s, so the range ends at about 23:59:59 on the
        ' start day. The query formats it to whole seconds.
        DateTime2.Value = DateTime1.Value.AddHours(23.999999)

        ' "<所有>" matches no case in RefreshReport and so adds no CheckFlag condition. "未审核" maps
        ' to CheckFlag=0 and "已审核" maps to CheckFlag=1.
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未审核")
        ComboBox1.Items.Add("已审核")
        ComboBox1.Text = "未审核"

        ' This order is required. InitBasicItem must set ComboBox2 to "<所有>" before RefreshReport
        ' reads it. An empty text would not equal "<所有>" and would add a TradeMan='' condition.
        Call InitBasicItem()
        Call RefreshReport()

        ' The result of ReadReportConfigSub decides whether the headers accept clicks, and column
        ' sorting depends on that.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        m_blnIsFristRefresh = False

        Exit Sub
Err_fl:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the person filter with user names from groups tied to the current chain or to the
    ''' "&lt;所有&gt;" chain. Every row is added, so a name that matches through several rows appears
    ''' several times.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo Err_ibi
        ComboBox2.Items.Add("<所有>")

        ' The constant 1 AS RMID gives every row RMID 1, so the intRMID = 1 test below passes for
        ' each non-null name. The chain number has its quotes doubled to keep the SQL literal
        ' intact.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name" & _
            " FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"


        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        ' mds is shared with RefreshReport, so the previous contents are cleared before it is
        ' replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                Dim intRMID As Integer
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For i = 0 To intCount - 1 Step 1

                        If Not IsDBNull(mds.Tables(0).Rows(i)("RMID")) Then
                            intRMID = mds.Tables(0).Rows(i)("RMID")
                        Else
                            intRMID = 0
                        End If
                        If intRMID = 1 And Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Starting at "<所有>" means RefreshReport adds no TradeMan condition until a user picks a
        ' name.
        ComboBox2.Text = "<所有>"
        Exit Sub
Err_ibi:
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_ch
        ' Each click builds a new sorter for the clicked column. Its direction comes from the
        ' list's current Sorting, and Sorting is then flipped. After a refresh Sorting is None, so
        ' the sorter gets bAscending False and Sorting becomes Ascending. The "合计:" totals row is
        ' an ordinary item and is sorted along with the data rows.
        Dim lvwColumnSorter As clsListViewSort = New clsListViewSort(e.Column)
        lvwColumnSorter.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If lvwColumnSorter.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        ListView1.ListViewItemSorter = lvwColumnSorter
        ' The sorter is attached only to reorder the current items and is detached straight away.
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
Err_ch:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' GroupBox1 stretches from its left edge to the right of the client area. GroupBox2 takes the
    ''' same width and fills the height below its top. The list sits 4 px narrower and 10 px shorter
    ''' than GroupBox2.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo Err_size
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
Err_size:
        Err.Clear()
    End Sub
    Private Sub frmReportPayUpList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()

    End Sub

    ''' <summary>
    ''' Rebuilds the list from TR_PayUp_List using the current filter values, keeps a running total
    ''' per payment column, adds a highlighted totals row, and then reselects a row by position.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo err_rr
        Dim dt1 As Date
        Dim dNum As Double
        Dim dSum As Double
        ' Slots 0 to 8 add up the nine payment columns in display order, and slot 9 adds up the
        ' per-row totals.
        Dim dTotal(9) As Double

        ' Every exit, normal or through err_rr, closes this wait indicator, so a failed query does
        ' not leave it on screen.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' The delete button is enabled only if the user holds the "men_bar380" right, and this is
        ' checked again on every refresh.
        If GetUserLimits("men_bar380") = True Then
            ButtonX6.Enabled = True
        Else
            ButtonX6.Enabled = False
        End If

        For i = 0 To 9 Step 1
            dTotal(i) = 0
        Next

        Dim itmX As ListViewItem

        Dim intSelectIndex As Integer
        intSelectIndex = 0


        ' Only the row position is kept, not its ListNo, so after a reload the same position may
        ' hold a different record or the totals row.
        If ListView1.SelectedItems.Count > 0 Then
            intSelectIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Turning sorting off lets the rows appear in the query's ListNo order instead of being
        ' resorted as they are added.
        ListView1.Sorting = SortOrder.None
        ' Both ends of the range are inclusive and are sent as text formatted to whole seconds.
        sqlstr = "SELECT * FROM TR_PayUp_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"


        Select Case Trim(ComboBox1.Text)
            Case "未审核"
                sqlstr = sqlstr & " AND CheckFlag=0"
            Case "已审核"
                sqlstr = sqlstr & " AND CheckFlag=1"
        End Select

        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " ORDER BY ListNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            Dim nCount As Integer
            If mds.Tables.Count > 0 Then
                nCount = mds.Tables(0).Rows.Count
                If nCount > 0 Then
                    nCount = nCount - 1
                    For i = 0 To nCount Step 1
                        ' The columns are filled in this order: 0 trade time, 1 trade user, 2
                        ' check state, 3 start, 4 end, 5 to 13 the nine amounts, 14 the row total,
                        ' 15 remarks, 16 FreqName. ButtonX4, ButtonX5 and ButtonX6 read these
                        ' indexes, so any change in order must be made there too.
                        itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) Then
                            dt1 = mds.Tables(0).Rows(i)("TradeTime")
                            itmX.Text = dt1.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' Null fields become a single space, so every row keeps the same
                            ' number of subitems.
                            itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("TradeMan")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("TradeMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        Dim strState As String
                        strState = "未审核"
                        ' Any CheckFlag above 0 displays as checked, and a null flag displays as
                        ' unchecked. The filter itself matches only exactly 0 or 1.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("CheckFlag")) Then
                            If mds.Tables(0).Rows(i)("CheckFlag") > 0 Then
                                strState = "已审核"
                            End If
                        End If
                        itmX.SubItems.Add(strState)

                        If Not IsDBNull(mds.Tables(0).Rows(i)("StartTime")) Then
                            dt1 = mds.Tables(0).Rows(i)("StartTime")
                            itmX.SubItems.Add(dt1.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("EndTime")) Then
                            dt1 = mds.Tables(0).Rows(i)("EndTime")
                            itmX.SubItems.Add(dt1.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' The row total starts from cash, or from 0 when cash is null, and each
                        ' later non-null amount is added. For example, cash 100, credit null and
                        ' WX 50.5 give a row total of 150.5, and 100, 50.5 and 150.5 are added to
                        ' slots 0, 5 and 9.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_Cash")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_Cash")
                            dSum = dNum
                            dTotal(0) = dTotal(0) + dNum
                            ' Row amounts are shown unrounded; only the totals row rounds to 2
                            ' decimals.
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            dSum = 0
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_Credit")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_Credit")
                            dSum = dSum + dNum
                            dTotal(1) = dTotal(1) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_VIP")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_VIP")
                            dSum = dSum + dNum
                            dTotal(2) = dTotal(2) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_Hang")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_Hang")
                            dSum = dSum + dNum
                            dTotal(3) = dTotal(3) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_Ticket")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_Ticket")
                            dSum = dSum + dNum
                            dTotal(4) = dTotal(4) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_WX")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_WX")
                            dSum = dSum + dNum
                            dTotal(5) = dTotal(5) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_ALI")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_ALI")
                            dSum = dSum + dNum
                            dTotal(6) = dTotal(6) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_SM")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_SM")
                            dSum = dSum + dNum
                            dTotal(7) = dTotal(7) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayUp_Other")) Then
                            dNum = mds.Tables(0).Rows(i)("PayUp_Other")
                            dSum = dSum + dNum
                            dTotal(8) = dTotal(8) + dNum
                            itmX.SubItems.Add(Trim(dNum.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        dTotal(9) = dTotal(9) + dSum
                        itmX.SubItems.Add(Trim(dSum.ToString))


                        If Not IsDBNull(mds.Tables(0).Rows(i)("Remarks")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("FreqName")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("FreqName")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' The item Tag holds ListNo as text, or "0" when it is null. Edit, detail
                        ' and delete use it as the record key.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            itmX.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            itmX.Tag = "0"
                        End If


                        ' The check time is kept on subitem 1's Tag. A null becomes 1900-01-01 so
                        ' the Date conversion in ButtonX4_Click still works.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("CheckTime")) Then
                            dt1 = mds.Tables(0).Rows(i)("CheckTime")
                            itmX.SubItems(1).Tag = dt1.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            itmX.SubItems(1).Tag = "1900-01-01"
                        End If


                        ' The checking user's name is kept on subitem 2's Tag, or an empty string
                        ' when it is null.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("CheckMan")) Then
                            itmX.SubItems(2).Tag = Trim(mds.Tables(0).Rows(i)("CheckMan"))
                        Else
                            itmX.SubItems(2).Tag = ""
                        End If
                        ListView1.Items.Add(itmX)
                    Next
                    ' The totals row is added only when the query returned rows. It has 17 cells
                    ' like a data row, and its text "合计:" is how the action buttons recognise and
                    ' ignore it.
                    itmX = New ListViewItem
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(0), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(1), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(2), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(3), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(4), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(5), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(6), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(7), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(8), 2).ToString))
                    itmX.SubItems.Add(Trim(Math.Round(dTotal(9), 2).ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    ' This makes the MistyRose background cover the whole row rather than only the
                    ' first cell.
                    itmX.UseItemStyleForSubItems = True
                    itmX.BackColor = Color.MistyRose
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If

        ' intSelectIndex starts at 0, so the first row is selected after a refresh even when
        ' nothing was selected before. If the list shrank below the old position, nothing is
        ' selected.
        If ListView1.Items.Count > intSelectIndex Then
            ListView1.Items.Item(intSelectIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_rr:
        ' On error the list may be partly filled, and the failure is cleared without any message.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_PRINT
        Dim objFrm As New frmListViewPrintSet
        objFrm.m_objListView = ListView1
        objFrm.m_strReportTitle = Me.Text
        ' The subtitle records the date range, the check state filter, the printing user and the
        ' current time. The person filter is not included.
        objFrm.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(ComboBox1.Text) & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        objFrm.ShowDialog()

        ' The saved-settings flag is read before the dialog is disposed, and the header
        ' clickability is set again from the saved configuration.
        If objFrm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub
Err_PRINT:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Call Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' After the first load, changing the state only moves focus to the list. The report is not
    ''' queried again until ButtonX1 is pressed.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo Err_SelectedIndexChanged
        If m_blnIsFristRefresh Then Exit Sub

        ListView1.Focus()
        Exit Sub
Err_SelectedIndexChanged:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the selected record, filled from the displayed cells and Tags, and
    ''' refreshes only when the dialog reports a change.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Err_B4
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

                Dim datEndTime As Date
                Dim datStartTime As Date
                Dim datCheckTime As Date

                ' The dates are converted back from the cell text. A row whose start or end was
                ' null holds a single space, the conversion raises an error, and Err_B4 exits
                ' without opening the dialog.
                datStartTime = ListView1.SelectedItems(0).SubItems(3).Text
                datEndTime = ListView1.SelectedItems(0).SubItems(4).Text

                datCheckTime = ListView1.SelectedItems(0).SubItems(1).Tag


                Dim objFrm As New frmReportPayUpEdit
                objFrm.m_blnIsNewFlag = False
                objFrm.m_datStartTime = datStartTime
                objFrm.m_datEndTime = datEndTime
                ' The amounts are parsed from the displayed text of columns 5 to 13, so they carry
                ' the unrounded values RefreshReport wrote.
                objFrm.m_fltCashVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(5).Text)
                objFrm.m_fltCreditVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(6).Text)
                objFrm.m_fltVIPVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(7).Text)
                objFrm.m_fltHangVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(8).Text)
                objFrm.m_fltTicketVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(9).Text)
                objFrm.m_fltWXVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(10).Text)
                objFrm.m_fltALIVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(11).Text)
                objFrm.m_fltSMVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(12).Text)
                objFrm.m_fltOtherVal = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(13).Text)
                objFrm.m_strRunName = Trim(ListView1.SelectedItems(0).SubItems(16).Text)
                objFrm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
                objFrm.m_strUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                objFrm.m_datCheckTime = datCheckTime
                ' The checked flag is rebuilt from the displayed state text rather than from the
                ' database value.
                If Trim(ListView1.SelectedItems(0).SubItems(2).Text) = "已审核" Then
                    objFrm.m_blnCheckFlag = True
                Else
                    objFrm.m_blnCheckFlag = False
                End If
                objFrm.m_strCheckMan = Trim(ListView1.SelectedItems(0).SubItems(2).Tag)
                objFrm.m_strRemarks = Trim(ListView1.SelectedItems(0).SubItems(15).Text)
                objFrm.ShowDialog()
                If objFrm.m_blnUpdateFlag Then
                    Call RefreshReport()
                End If
                objFrm.Dispose()
                objFrm = Nothing


            End If
        End If

        Exit Sub
Err_B4:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens a detail form chosen by m_intReportPayUpTypeID: 0 opens frmReportPayUpA, 1 opens
    ''' frmReportPayUpB, and 2 or 3 open frmReportPayUpC. Any other value opens nothing. The list is
    ''' not refreshed afterwards.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo Err_B5
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
                Dim datEndTime As Date
                Dim datStartTime As Date

                datStartTime = ListView1.SelectedItems(0).SubItems(3).Text
                datEndTime = ListView1.SelectedItems(0).SubItems(4).Text

                If main_ParamList.m_intReportPayUpTypeID = 0 Then
                    Dim objFrm As New frmReportPayUpA
                    objFrm.m_blnIsNewFlag = False
                    objFrm.m_datDefStartTime = datStartTime
                    objFrm.m_datDefEndTime = datEndTime
                    objFrm.m_strDefListNo = Trim(ListView1.SelectedItems(0).Tag)
                    objFrm.m_strDefUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                    objFrm.m_strRunsName = Trim(ListView1.SelectedItems(0).SubItems(16).Text)
                    objFrm.ShowDialog()
                    objFrm.Dispose()
                    objFrm = Nothing
                ElseIf main_ParamList.m_intReportPayUpTypeID = 1 Then
                    Dim objFrm As New frmReportPayUpB
                    objFrm.m_blnIsNewFlag = False
                    objFrm.m_strDefListNo = Trim(ListView1.SelectedItems(0).Tag)
                    objFrm.m_datDefEndTime = datEndTime
                    objFrm.m_datDefStartTime = datStartTime
                    objFrm.m_strDefUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                    objFrm.m_strRunsName = Trim(ListView1.SelectedItems(0).SubItems(16).Text)
                    objFrm.ShowDialog()
                    objFrm.Dispose()
                    objFrm = Nothing
                ElseIf main_ParamList.m_intReportPayUpTypeID = 2 Or main_ParamList.m_intReportPayUpTypeID = 3 Then
                    Dim objFrm As New frmReportPayUpC
                    objFrm.m_blnIsNewFlag = False
                    objFrm.m_strDefListNo = Trim(ListView1.SelectedItems(0).Tag)
                    objFrm.m_datDefEndTime = datEndTime
                    objFrm.m_datDefStartTime = datStartTime
                    objFrm.m_strDefUserName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                    objFrm.m_strRunsName = Trim(ListView1.SelectedItems(0).SubItems(16).Text)
                    objFrm.ShowDialog()
                    objFrm.Dispose()
                    objFrm = Nothing
                End If
            End If
        End If

        Exit Sub
Err_B5:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected record through a stored procedure after the user confirms, logs what
    ''' was deleted, and reloads the list.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo Err_B6
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
                If MsgBox("确实要删除选择的交款记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    ' The ListNo from the Tag is added to the command unquoted, and a record with
                    ' a null ListNo sends 0.
                    sqlstr = "EXECUTE TR_DeletePayUpList " & Trim(ListView1.SelectedItems(0).Tag)

                    ' The log line reads the selected row's cells, so it must run before
                    ' RefreshReport clears the list. It is written only when the command succeeds.
                    If RunCommSql(sqlstr, True, False, False) Then
                        Call WriteUsedInform("删除交款记录:营业日:" & Trim(ListView1.SelectedItems(0).SubItems(3).Text) & "至" & Trim(ListView1.SelectedItems(0).SubItems(4).Text) & ",现金" & Trim(ListView1.SelectedItems(0).SubItems(5).Text) & ",信用卡" & Trim(ListView1.SelectedItems(0).SubItems(6).Text) & ",会员卡" & Trim(ListView1.SelectedItems(0).SubItems(7).Text) & ",挂账" & Trim(ListView1.SelectedItems(0).SubItems(8).Text) & ",抵用券" & Trim(ListView1.SelectedItems(0).SubItems(9).Text) & ",微信" & Trim(ListView1.SelectedItems(0).SubItems(10).Text) & ",支付宝" & Trim(ListView1.SelectedItems(0).SubItems(11).Text) & ",扫码支付" & Trim(ListView1.SelectedItems(0).SubItems(12).Text) & ",其他" & Trim(ListView1.SelectedItems(0).SubItems(13).Text) & ",合计" & Trim(ListView1.SelectedItems(0).SubItems(14).Text))

                        Call RefreshReport()
                    End If
                End If
            End If
        End If
        Exit Sub
Err_B6:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click opens the same detail form as ButtonX5.
        Call ButtonX5_Click(sender, e)
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_value
        ' Unless long-range lookups are allowed, a start earlier than m_datReportServerDay is
        ' moved to that day and keeps its time of day. The end date is not checked.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The combined string is converted to a Date when assigned, and the assignment
                ' raises this event again with the new value.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
Err_value:
        Err.Clear()
    End Sub
End Class
